CREATE OR ALTER PROCEDURE AddHoliday @Notes nvarchar(100), @SubDepartmentOnly int
AS
BEGIN
    -- The holiday of the holiday form (its start was moved to the end of the day before, its end
    -- to the end of its last day): for all employees (0) the days of every working table's
    -- calendar become holidays with the notes; for all employees or only those of the form's
    -- sub-department (1), their time cards of those days do too.
    SET NOCOUNT ON
    DECLARE @From datetime, @To datetime, @SubDepartment uniqueidentifier
    SELECT TOP 1 @From = StartDate, @To = EndDate, @SubDepartment = SubDepartment FROM HolidayForAll
    WHERE GCRecord IS NULL AND StartDate IS NOT NULL AND EndDate IS NOT NULL
    IF @From IS NULL RETURN

    IF @SubDepartmentOnly = 0
        UPDATE CalendarTable SET Status = 0, Note = @Notes
        WHERE GCRecord IS NULL AND DateOfDay > @From AND DateOfDay <= @To

    UPDATE TimesEmployeeTable SET DayStatus = 0, Notes = @Notes
    WHERE GCRecord IS NULL AND DateOfIn > @From AND DateOfIn <= @To
          AND (@SubDepartmentOnly = 0 OR HrEmployee IN (SELECT Oid FROM HrEmployee WHERE SubDepartment = @SubDepartment))
END
