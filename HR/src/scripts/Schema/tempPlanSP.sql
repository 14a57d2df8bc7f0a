CREATE OR ALTER PROCEDURE tempPlanSP
AS
BEGIN
    -- The temporary plan of the plan form: a day for each date from its start to its end, on its
    -- default working table, with that table's calendar status (the weekly holiday of the
    -- general settings when the calendar lacks the day). Each day's table can then be changed.
    SET NOCOUNT ON
    DECLARE @Form uniqueidentifier, @Day datetime, @End datetime, @WT uniqueidentifier, @Holiday int
    SELECT TOP 1 @Form = Oid, @Day = CONVERT(datetime, CONVERT(date, StartDate)), @End = CONVERT(datetime, CONVERT(date, EndDate)),
           @WT = DefualtWorkingTable
    FROM TempCreateEmployeePlan WHERE GCRecord IS NULL ORDER BY SerialNo
    IF @Form IS NULL OR @Day IS NULL OR @End IS NULL RETURN
    SELECT TOP 1 @Holiday = ISNULL(DefaultHoliday, 0) FROM GeneralSetting
    SET @Holiday = ISNULL(@Holiday, 0)
    DELETE FROM TempPlan WHERE TempCreateEmployeePlan = @Form
    WHILE @Day <= @End
    BEGIN
        INSERT INTO TempPlan (Oid, WorkingDate, WorkingTable, TempCreateEmployeePlan, DayName, DayStatus, OptimisticLockField)
        VALUES (NEWID(), @Day, @WT, @Form, DATENAME(weekday, @Day),
                ISNULL((SELECT TOP 1 Status FROM CalendarTable WHERE WorkingTable = @WT AND GCRecord IS NULL
                        AND CONVERT(date, DateOfDay) = CONVERT(date, @Day)),
                       CASE WHEN DATEPART(weekday, @Day) % 7 = @Holiday THEN 0 ELSE 1 END), 0)
        SET @Day = DATEADD(day, 1, @Day)
    END
END
