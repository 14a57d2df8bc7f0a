CREATE OR ALTER PROCEDURE CheckOfVacations
AS
BEGIN
    -- After a plan, every time card that falls in an accepted vacation of its employee is a
    -- vacation day again, managed, with the vacation type's name.
    SET NOCOUNT ON
    UPDATE TimesEmployeeTable SET DayStatus = 2, VacationStatus = 1, Processed = 1,
           Notes = (SELECT TOP 1 b.NativeName FROM Vacation v JOIN BasicDefinition vb ON vb.Oid = v.Oid
                    JOIN BasicDefinitionObject b ON b.Oid = v.VacationType
                    WHERE v.HrEmployee = TimesEmployeeTable.HrEmployee AND v.HrOpinion = 1 AND vb.GCRecord IS NULL
                    AND CONVERT(date, v.StartDate) <= CONVERT(date, TimesEmployeeTable.DateOfIn)
                    AND CONVERT(date, v.EndDate) >= CONVERT(date, TimesEmployeeTable.DateOfIn))
    WHERE GCRecord IS NULL AND EXISTS (SELECT * FROM Vacation v JOIN BasicDefinition vb ON vb.Oid = v.Oid
                                       WHERE v.HrEmployee = TimesEmployeeTable.HrEmployee AND v.HrOpinion = 1 AND vb.GCRecord IS NULL
                                       AND CONVERT(date, v.StartDate) <= CONVERT(date, TimesEmployeeTable.DateOfIn)
                                       AND CONVERT(date, v.EndDate) >= CONVERT(date, TimesEmployeeTable.DateOfIn))
END
