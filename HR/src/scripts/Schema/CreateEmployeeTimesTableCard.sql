CREATE OR ALTER PROCEDURE CreateEmployeeTimesTableCard @DeviceManagementOid uniqueidentifier
AS
BEGIN
    -- A time card for each employee at work and each day of the attendance period (the
    -- TimesEmployeeTableView dates, this month when none) that has none yet: the day's working
    -- table (the employee's plan, else the work period's), its calendar status (a vacation day
    -- inside an accepted vacation), and the clock punches of the employee's card number that
    -- day read with the device's action codes (when it sends them; otherwise the first punch is
    -- the entry and the last the exit). Employees who do not use the clock get the calendar's
    -- times on working days. The punches read are marked processed.
    SET NOCOUNT ON
    DECLARE @Day datetime, @End datetime, @FromDevice bit, @In nvarchar(10), @Out nvarchar(10), @BreakOut nvarchar(10), @BreakIn nvarchar(10)
    SELECT @FromDevice = ISNULL(ActionFromDevice, 0), @In = TransactionIn, @Out = TransactionOut, @BreakOut = BreakOut, @BreakIn = BreakIn
    FROM DeviceManagement WHERE Oid = @DeviceManagementOid
    SET @FromDevice = ISNULL(@FromDevice, 0)
    SELECT TOP 1 @Day = CONVERT(datetime, CONVERT(date, StartDate)), @End = CONVERT(datetime, CONVERT(date, EndDate))
    FROM TimesEmployeeTableView WHERE GCRecord IS NULL AND StartDate IS NOT NULL AND EndDate IS NOT NULL ORDER BY SerialNo
    IF @Day IS NULL
    BEGIN
        SET @Day = DATEADD(month, DATEDIFF(month, CONVERT(datetime, '1900-01-01'), GETDATE()), CONVERT(datetime, '1900-01-01'))
        SET @End = DATEADD(day, -1, DATEADD(month, 1, @Day))
    END

    CREATE TABLE #C (Oid uniqueidentifier, E uniqueidentifier, CardNo bigint, WT uniqueidentifier, Day datetime, NoClock bit)
    WHILE @Day <= @End
    BEGIN
        INSERT INTO #C (Oid, E, CardNo, WT, Day, NoClock)
        SELECT NEWID(), e.Oid, CASE WHEN ISNUMERIC(e.CardNo) = 1 THEN CONVERT(bigint, e.CardNo) ELSE 0 END,
               ISNULL((SELECT TOP 1 p.WorkingTable FROM EmployeePlan p WHERE p.Employee = e.Oid AND p.GCRecord IS NULL
                       AND CONVERT(date, p.WorkDate) = CONVERT(date, @Day)),
                      ISNULL((SELECT DefaultWorkTable FROM WorkPeriod WHERE Oid = e.WorkPeriod),
                             (SELECT TOP 1 WorkingTables FROM WorkPeriodWorkPeriods_WorkingTableWorkingTables
                              WHERE WorkPeriods = e.WorkPeriod AND GCRecord IS NULL))),
               @Day, ISNULL(e.NotUseClock, 0)
        FROM HrEmployee e
        JOIN SecuritySystemUser u ON u.Oid = e.Oid
        WHERE u.GCRecord IS NULL AND e.JobStatus = 1
              AND NOT EXISTS (SELECT * FROM TimesEmployeeTable t WHERE t.HrEmployee = e.Oid AND t.GCRecord IS NULL
                              AND CONVERT(date, t.DateOfIn) = CONVERT(date, @Day))
        SET @Day = DATEADD(day, 1, @Day)
    END

    INSERT INTO TimesEmployeeTable (Oid, HrEmployee, SerialNo, DateOfIn, DayName, EmployeeCardNo, DayStatus, WorkingTable, VacationStatus,
           OverTimeStatus, LossTimeStatus, Processed, Modified, Approved, OptimisticLockField)
    SELECT c.Oid, c.E, (SELECT ISNULL(MAX(SerialNo), 0) FROM TimesEmployeeTable) + ROW_NUMBER() OVER (ORDER BY c.Day, c.CardNo), c.Day,
           DATENAME(weekday, c.Day), c.CardNo,
           ISNULL((SELECT TOP 1 k.Status FROM CalendarTable k WHERE k.WorkingTable = c.WT AND k.GCRecord IS NULL
                   AND CONVERT(date, k.DateOfDay) = CONVERT(date, c.Day)), 1),
           c.WT, 0, 0, 0, 0, 0, 0, 0
    FROM #C c

    -- The punches.
    UPDATE TimesEmployeeTable SET
        ActionIn = (SELECT MIN(k.ActionTime) FROM ClockData k WHERE k.EmployeeCardId = TimesEmployeeTable.EmployeeCardNo AND k.GCRecord IS NULL
                    AND CONVERT(date, k.ActionDate) = CONVERT(date, TimesEmployeeTable.DateOfIn)
                    AND (@FromDevice = 0 OR CONVERT(nvarchar(10), k.ActionType) = @In)),
        ActionOut = (SELECT MAX(k.ActionTime) FROM ClockData k WHERE k.EmployeeCardId = TimesEmployeeTable.EmployeeCardNo AND k.GCRecord IS NULL
                     AND CONVERT(date, k.ActionDate) = CONVERT(date, TimesEmployeeTable.DateOfIn)
                     AND (@FromDevice = 0 OR CONVERT(nvarchar(10), k.ActionType) = @Out)),
        BreakOut = (SELECT MIN(k.ActionTime) FROM ClockData k WHERE k.EmployeeCardId = TimesEmployeeTable.EmployeeCardNo AND k.GCRecord IS NULL
                    AND CONVERT(date, k.ActionDate) = CONVERT(date, TimesEmployeeTable.DateOfIn)
                    AND @FromDevice = 1 AND CONVERT(nvarchar(10), k.ActionType) = @BreakOut),
        BreakIn = (SELECT MAX(k.ActionTime) FROM ClockData k WHERE k.EmployeeCardId = TimesEmployeeTable.EmployeeCardNo AND k.GCRecord IS NULL
                   AND CONVERT(date, k.ActionDate) = CONVERT(date, TimesEmployeeTable.DateOfIn)
                   AND @FromDevice = 1 AND CONVERT(nvarchar(10), k.ActionType) = @BreakIn)
    WHERE Oid IN (SELECT Oid FROM #C WHERE NoClock = 0)
    -- One punch only is an entry without an exit.
    UPDATE TimesEmployeeTable SET ActionOut = NULL WHERE Oid IN (SELECT Oid FROM #C) AND ActionOut <= ActionIn
    UPDATE TimesEmployeeTable SET
        ActionIn = (SELECT k.StartTime FROM CalendarTable k WHERE k.WorkingTable = TimesEmployeeTable.WorkingTable AND k.GCRecord IS NULL
                    AND CONVERT(date, k.DateOfDay) = CONVERT(date, TimesEmployeeTable.DateOfIn)),
        ActionOut = (SELECT k.EndTime FROM CalendarTable k WHERE k.WorkingTable = TimesEmployeeTable.WorkingTable AND k.GCRecord IS NULL
                     AND CONVERT(date, k.DateOfDay) = CONVERT(date, TimesEmployeeTable.DateOfIn))
    WHERE Oid IN (SELECT Oid FROM #C WHERE NoClock = 1) AND DayStatus = 1

    UPDATE TimesEmployeeTable SET
        DateOfOut = CASE WHEN ActionOut IS NULL THEN NULL ELSE DATEADD(second, ActionOut, DateOfIn) END,
        ActionInText = CASE WHEN ActionIn IS NULL THEN NULL ELSE CONVERT(varchar(5), DATEADD(second, ActionIn, CONVERT(datetime, '1900-01-01')), 108) END,
        ActionOutText = CASE WHEN ActionOut IS NULL THEN NULL ELSE CONVERT(varchar(5), DATEADD(second, ActionOut, CONVERT(datetime, '1900-01-01')), 108) END,
        BreakOutText = CASE WHEN BreakOut IS NULL THEN NULL ELSE CONVERT(varchar(5), DATEADD(second, BreakOut, CONVERT(datetime, '1900-01-01')), 108) END,
        BreakInText = CASE WHEN BreakIn IS NULL THEN NULL ELSE CONVERT(varchar(5), DATEADD(second, BreakIn, CONVERT(datetime, '1900-01-01')), 108) END
    WHERE Oid IN (SELECT Oid FROM #C)
    UPDATE TimesEmployeeTable SET DateOfIn = DATEADD(second, ActionIn, DateOfIn) WHERE Oid IN (SELECT Oid FROM #C) AND ActionIn IS NOT NULL

    -- Days inside an accepted vacation.
    UPDATE TimesEmployeeTable SET DayStatus = 2, VacationStatus = 1, Processed = 1
    WHERE Oid IN (SELECT Oid FROM #C)
          AND EXISTS (SELECT * FROM Vacation v JOIN BasicDefinition vb ON vb.Oid = v.Oid
                      WHERE v.HrEmployee = TimesEmployeeTable.HrEmployee AND v.HrOpinion = 1 AND vb.GCRecord IS NULL
                      AND CONVERT(date, v.StartDate) <= CONVERT(date, TimesEmployeeTable.DateOfIn)
                      AND CONVERT(date, v.EndDate) >= CONVERT(date, TimesEmployeeTable.DateOfIn))

    UPDATE ClockData SET Processed = 1
    WHERE GCRecord IS NULL AND EmployeeCardId IN (SELECT CardNo FROM #C WHERE NoClock = 0)
          AND EXISTS (SELECT * FROM #C c WHERE c.CardNo = ClockData.EmployeeCardId AND CONVERT(date, c.Day) = CONVERT(date, ClockData.ActionDate))
    DROP TABLE #C
END
