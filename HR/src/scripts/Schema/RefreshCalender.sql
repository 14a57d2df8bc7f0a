CREATE OR ALTER PROCEDURE RefreshCalender @WorkingTable uniqueidentifier
AS
BEGIN
    -- Resets the working table's calendar of this year: a day for each date, named after its
    -- weekday, a holiday on the general settings' weekly holiday and a working day otherwise,
    -- with the table's default times and break.
    SET NOCOUNT ON
    DECLARE @Day datetime, @End datetime, @Holiday int, @Serial int
    SET @Day = DATEADD(year, DATEDIFF(year, CONVERT(datetime, '1900-01-01'), GETDATE()), CONVERT(datetime, '1900-01-01'))
    SET @End = DATEADD(year, 1, @Day)
    SELECT TOP 1 @Holiday = ISNULL(DefaultHoliday, 0) FROM GeneralSetting
    SET @Holiday = ISNULL(@Holiday, 0)
    DELETE FROM CalendarTable WHERE WorkingTable = @WorkingTable AND DateOfDay >= @Day AND DateOfDay < @End
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM CalendarTable
    WHILE @Day < @End
    BEGIN
        SET @Serial = @Serial + 1
        INSERT INTO CalendarTable (Oid, SerialNo, DayName, DateOfDay, Status, StartTime, EndTime, WorkingTable, AutoBreak, BreakMinutes,
               DeductBreakAfterNoOfHours, DaysWork, OptimisticLockField)
        SELECT NEWID(), @Serial, DATENAME(weekday, @Day), @Day, CASE WHEN DATEPART(weekday, @Day) % 7 = @Holiday THEN 0 ELSE 1 END,
               w.DefaultStartTime, w.DefaultEndTime, w.Oid, w.AutoBreak, w.BreakMinutes, w.DeductBreakAfterNoOfHours,
               CASE WHEN DATEPART(weekday, @Day) % 7 = @Holiday THEN 0 ELSE 1 END, 0
        FROM WorkingTable w WHERE w.Oid = @WorkingTable
        SET @Day = DATEADD(day, 1, @Day)
    END
END
