CREATE OR ALTER PROCEDURE ReverseChangesOnTimeAttendanceSP @Day int, @Month int, @Year int, @WorkingTable uniqueidentifier,
    @CalendarDay uniqueidentifier, @Source nvarchar(200)
AS
BEGIN
    -- The calendar day as it now stands is carried to the time cards of that date on its working
    -- table: their day status, required minutes and notes follow it, the changes managed on them
    -- are undone, and the action is noted on them.
    SET NOCOUNT ON
    DECLARE @Date datetime
    SET @Date = DATEADD(day, @Day - 1, DATEADD(month, (@Year - 1900) * 12 + @Month - 1, CONVERT(datetime, '1900-01-01')))
    UPDATE TimesEmployeeTable SET
        DayStatus = (SELECT Status FROM CalendarTable WHERE Oid = @CalendarDay),
        WorkingMinutesRequired = (SELECT CASE WHEN Status = 1 THEN (ISNULL(EndTime, 0) - ISNULL(StartTime, 0)) / 60 ELSE 0 END
                                  FROM CalendarTable WHERE Oid = @CalendarDay),
        Notes = (SELECT Note FROM CalendarTable WHERE Oid = @CalendarDay),
        VacationStatus = 0, OverTimeStatus = 0, LossTimeStatus = 0, Processed = 0, UnprocessedAction = @Source
    WHERE GCRecord IS NULL AND WorkingTable = @WorkingTable AND CONVERT(date, DateOfIn) = CONVERT(date, @Date)
END
