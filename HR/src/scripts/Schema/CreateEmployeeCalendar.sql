CREATE OR ALTER PROCEDURE CreateEmployeeCalendar
AS
BEGIN
    -- Before the time cards of the attendance period (the TimesEmployeeTableView dates, this
    -- month when none) are made, every working table gets the calendar days it lacks in it, as
    -- RefreshCalender makes them.
    SET NOCOUNT ON
    DECLARE @Day datetime, @End datetime, @Holiday int
    SELECT TOP 1 @Day = CONVERT(datetime, CONVERT(date, StartDate)), @End = CONVERT(datetime, CONVERT(date, EndDate))
    FROM TimesEmployeeTableView WHERE GCRecord IS NULL AND StartDate IS NOT NULL AND EndDate IS NOT NULL ORDER BY SerialNo
    IF @Day IS NULL
    BEGIN
        SET @Day = DATEADD(month, DATEDIFF(month, CONVERT(datetime, '1900-01-01'), GETDATE()), CONVERT(datetime, '1900-01-01'))
        SET @End = DATEADD(day, -1, DATEADD(month, 1, @Day))
    END
    SELECT TOP 1 @Holiday = ISNULL(DefaultHoliday, 0) FROM GeneralSetting
    SET @Holiday = ISNULL(@Holiday, 0)
    WHILE @Day <= @End
    BEGIN
        INSERT INTO CalendarTable (Oid, SerialNo, DayName, DateOfDay, Status, StartTime, EndTime, WorkingTable, AutoBreak, BreakMinutes,
               DeductBreakAfterNoOfHours, DaysWork, OptimisticLockField)
        SELECT NEWID(), (SELECT ISNULL(MAX(SerialNo), 0) FROM CalendarTable) + ROW_NUMBER() OVER (ORDER BY w.Oid), DATENAME(weekday, @Day),
               @Day, CASE WHEN DATEPART(weekday, @Day) % 7 = @Holiday THEN 0 ELSE 1 END, w.DefaultStartTime, w.DefaultEndTime, w.Oid,
               w.AutoBreak, w.BreakMinutes, w.DeductBreakAfterNoOfHours, CASE WHEN DATEPART(weekday, @Day) % 7 = @Holiday THEN 0 ELSE 1 END, 0
        FROM WorkingTable w
        JOIN BasicDefinitionObject b ON b.Oid = w.Oid
        WHERE b.GCRecord IS NULL
              AND NOT EXISTS (SELECT * FROM CalendarTable c WHERE c.WorkingTable = w.Oid AND c.GCRecord IS NULL
                              AND CONVERT(date, c.DateOfDay) = CONVERT(date, @Day))
        SET @Day = DATEADD(day, 1, @Day)
    END
END
