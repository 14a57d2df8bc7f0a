CREATE OR ALTER PROCEDURE BackUpDatabaseSP
AS
BEGIN
    -- Backs the catalog up into the general settings' backup folder, one file per day:
    -- <catalog>_<day>_<month>_<year>.bak.
    SET NOCOUNT ON
    DECLARE @Path nvarchar(500), @File nvarchar(600), @Db nvarchar(128)
    SELECT TOP 1 @Path = BackupPath FROM GeneralSetting
    SET @Db = DB_NAME()
    SET @File = @Path + N'\' + @Db + N'_' + CONVERT(varchar(2), DATEPART(day, GETDATE())) + '_' + CONVERT(varchar(2), DATEPART(month, GETDATE()))
                + '_' + CONVERT(varchar(4), DATEPART(year, GETDATE())) + N'.bak'
    EXEC ('BACKUP DATABASE [' + @Db + '] TO DISK = N''' + @File + ''' WITH COPY_ONLY, NOFORMAT, NOINIT, SKIP')
END
