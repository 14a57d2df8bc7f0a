CREATE OR ALTER PROCEDURE SelectAllEmp
AS
BEGIN
    -- Ticks every employee at work (for a plan or a promotion).
    SET NOCOUNT ON
    UPDATE HrEmployee SET Selected = 1 WHERE JobStatus = 1 AND Oid IN (SELECT Oid FROM SecuritySystemUser WHERE GCRecord IS NULL)
END
