CREATE OR ALTER PROCEDURE AllowOrNotOfCreateNewObject
AS
BEGIN
    -- A new salary run may be created (the New action) only while no run waits for approval.
    SET NOCOUNT ON
    IF EXISTS (SELECT * FROM EmployeeSalaryH WHERE GCRecord IS NULL AND ISNULL(Approved, 0) = 0)
        UPDATE EmployeeSalaryH SET AllowCNew = 0 WHERE GCRecord IS NULL
    ELSE
        UPDATE EmployeeSalaryH SET AllowCNew = 1 WHERE GCRecord IS NULL
END
