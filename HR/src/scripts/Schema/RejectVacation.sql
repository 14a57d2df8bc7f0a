CREATE OR ALTER PROCEDURE RejectVacation @Vacation uniqueidentifier
AS
BEGIN
    -- HR rejects the vacation: time cards of its days that it had made vacation days go back to
    -- their calendar day (a working day when the calendar has none), unmanaged.
    SET NOCOUNT ON
    UPDATE Vacation SET HrOpinion = 2, HrSubmissionDate = GETDATE() WHERE Oid = @Vacation
    UPDATE TimesEmployeeTable SET VacationStatus = 0, Processed = 0, Notes = NULL,
           DayStatus = ISNULL((SELECT TOP 1 c.Status FROM CalendarTable c WHERE c.WorkingTable = TimesEmployeeTable.WorkingTable
                               AND c.GCRecord IS NULL AND CONVERT(date, c.DateOfDay) = CONVERT(date, TimesEmployeeTable.DateOfIn)), 1)
    WHERE GCRecord IS NULL AND VacationStatus = 1
          AND HrEmployee = (SELECT HrEmployee FROM Vacation WHERE Oid = @Vacation)
          AND CONVERT(date, DateOfIn) >= (SELECT CONVERT(date, StartDate) FROM Vacation WHERE Oid = @Vacation)
          AND CONVERT(date, DateOfIn) <= (SELECT CONVERT(date, EndDate) FROM Vacation WHERE Oid = @Vacation)
END
