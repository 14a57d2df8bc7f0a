CREATE OR ALTER PROCEDURE EmployeeWorkingTimes
AS
BEGIN
    -- The working times of every time card not approved: minutes required (the calendar day's
    -- hours on a working day), minutes worked (entry to exit less the break), and the overtime
    -- (worked beyond the required) and loss time (a day worked short of it); the hours as
    -- hours.minutes and the texts as h:mm.
    SET NOCOUNT ON
    UPDATE TimesEmployeeTable SET
        WorkingMinutesRequired = CASE WHEN DayStatus = 1 THEN CONVERT(int, ISNULL(
            (SELECT TOP 1 k.EndTime - k.StartTime FROM CalendarTable k WHERE k.WorkingTable = TimesEmployeeTable.WorkingTable
             AND k.GCRecord IS NULL AND CONVERT(date, k.DateOfDay) = CONVERT(date, TimesEmployeeTable.DateOfIn)),
            (SELECT w.DefaultEndTime - w.DefaultStartTime FROM WorkingTable w WHERE w.Oid = TimesEmployeeTable.WorkingTable)) / 60) ELSE 0 END,
        TotalWorkingMinutes = CASE WHEN ActionIn IS NOT NULL AND ActionOut IS NOT NULL AND ActionOut > ActionIn
            THEN CONVERT(int, (ActionOut - ActionIn - CASE WHEN BreakIn > BreakOut THEN BreakIn - BreakOut ELSE 0 END) / 60) ELSE 0 END
    WHERE GCRecord IS NULL AND ISNULL(Approved, 0) = 0

    UPDATE TimesEmployeeTable SET
        TotalOvertimeMinutes = CASE WHEN TotalWorkingMinutes > ISNULL(WorkingMinutesRequired, 0)
                                    THEN TotalWorkingMinutes - ISNULL(WorkingMinutesRequired, 0) ELSE 0 END,
        TotalLossTimeMinutes = CASE WHEN TotalWorkingMinutes > 0 AND TotalWorkingMinutes < ISNULL(WorkingMinutesRequired, 0)
                                    THEN ISNULL(WorkingMinutesRequired, 0) - TotalWorkingMinutes ELSE 0 END
    WHERE GCRecord IS NULL AND ISNULL(Approved, 0) = 0

    UPDATE TimesEmployeeTable SET
        TotalWorkingHours = TotalWorkingMinutes / 60 + (TotalWorkingMinutes % 60) / 100.0,
        Overtime = TotalOvertimeMinutes / 60 + (TotalOvertimeMinutes % 60) / 100.0,
        LossHours = TotalLossTimeMinutes / 60 + (TotalLossTimeMinutes % 60) / 100.0,
        TotalWorkingHoursText = CONVERT(varchar(10), TotalWorkingMinutes / 60) + ':' + RIGHT('0' + CONVERT(varchar(2), TotalWorkingMinutes % 60), 2),
        OvertimeText = CONVERT(varchar(10), TotalOvertimeMinutes / 60) + ':' + RIGHT('0' + CONVERT(varchar(2), TotalOvertimeMinutes % 60), 2),
        LossHoursText = CONVERT(varchar(10), TotalLossTimeMinutes / 60) + ':' + RIGHT('0' + CONVERT(varchar(2), TotalLossTimeMinutes % 60), 2)
    WHERE GCRecord IS NULL AND ISNULL(Approved, 0) = 0
END
