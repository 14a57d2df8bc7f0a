CREATE OR ALTER PROCEDURE ERROT_WHEN_CREATE_READINGS
    @CreateReading uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- A list whose filling failed loses the readings written for it, so that it can be opened
    -- again.
    DELETE FROM BIS_READINGS WHERE CREATE_READING = @CreateReading AND ISNULL(BillStatus, 0) = 0
END
