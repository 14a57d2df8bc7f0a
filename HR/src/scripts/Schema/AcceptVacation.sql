CREATE OR ALTER PROCEDURE AcceptVacation @Vacation uniqueidentifier
AS
BEGIN
    -- HR accepts the vacation: the employee's time cards of its days become vacation days,
    -- managed, with the vacation type's name.
    SET NOCOUNT ON
    UPDATE Vacation SET HrOpinion = 1, HrSubmissionDate = GETDATE() WHERE Oid = @Vacation
    UPDATE TimesEmployeeTable SET DayStatus = 2, VacationStatus = 1, Processed = 1,
           Notes = (SELECT b.NativeName FROM Vacation v JOIN BasicDefinitionObject b ON b.Oid = v.VacationType WHERE v.Oid = @Vacation)
    WHERE GCRecord IS NULL
          AND HrEmployee = (SELECT HrEmployee FROM Vacation WHERE Oid = @Vacation)
          AND CONVERT(date, DateOfIn) >= (SELECT CONVERT(date, StartDate) FROM Vacation WHERE Oid = @Vacation)
          AND CONVERT(date, DateOfIn) <= (SELECT CONVERT(date, EndDate) FROM Vacation WHERE Oid = @Vacation)
END
