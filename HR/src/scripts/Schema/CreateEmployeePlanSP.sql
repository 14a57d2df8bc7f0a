CREATE OR ALTER PROCEDURE CreateEmployeePlanSP
AS
BEGIN
    -- Saves the temporary plan as the plan of every ticked employee: for each day of it the
    -- employee works on that day's working table, replacing the plan the employee had that day.
    SET NOCOUNT ON
    DECLARE @Form uniqueidentifier
    SELECT TOP 1 @Form = Oid FROM TempCreateEmployeePlan WHERE GCRecord IS NULL ORDER BY SerialNo
    IF @Form IS NULL RETURN
    DELETE FROM EmployeePlan
    WHERE Employee IN (SELECT Oid FROM HrEmployee WHERE Selected = 1)
          AND EXISTS (SELECT * FROM TempPlan t WHERE t.TempCreateEmployeePlan = @Form AND t.GCRecord IS NULL
                      AND CONVERT(date, t.WorkingDate) = CONVERT(date, EmployeePlan.WorkDate))
    INSERT INTO EmployeePlan (Oid, WorkDate, WorkingTable, Employee, OptimisticLockField)
    SELECT NEWID(), t.WorkingDate, t.WorkingTable, e.Oid, 0
    FROM TempPlan t
    CROSS JOIN HrEmployee e
    JOIN SecuritySystemUser u ON u.Oid = e.Oid
    WHERE t.TempCreateEmployeePlan = @Form AND t.GCRecord IS NULL AND t.WorkingTable IS NOT NULL AND e.Selected = 1 AND u.GCRecord IS NULL
END
