CREATE OR ALTER PROCEDURE AddFundsForAllEmployee @FundH uniqueidentifier, @User uniqueidentifier
AS
BEGIN
    -- Adds the fund to every employee at work who has it not active yet, starting with the
    -- month after the last salary run (this month when there is none).
    SET NOCOUNT ON
    DECLARE @Last int, @Start datetime, @Serial int
    SELECT @Last = MAX(SalaryMonth) FROM EmployeeSalaryH WHERE GCRecord IS NULL
    IF @Last IS NULL
        SET @Start = DATEADD(month, DATEDIFF(month, CONVERT(datetime, '1900-01-01'), GETDATE()), CONVERT(datetime, '1900-01-01'))
    ELSE
        SET @Start = DATEADD(month, (@Last / 100 - 1900) * 12 + @Last % 100, CONVERT(datetime, '1900-01-01'))
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM EmployeeFunds

    INSERT INTO EmployeeFunds (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, EmployeeFundH, StartDate, HrEmployee, FundStatus, HasDetails,
           OptimisticLockField)
    SELECT NEWID(), @Serial + ROW_NUMBER() OVER (ORDER BY e.Oid), GETDATE(), @User, GETDATE(), @User, @FundH, @Start, e.Oid, 0, 0, 0
    FROM HrEmployee e
    JOIN SecuritySystemUser u ON u.Oid = e.Oid
    WHERE u.GCRecord IS NULL AND e.JobStatus = 1
          AND NOT EXISTS (SELECT * FROM EmployeeFunds f WHERE f.HrEmployee = e.Oid AND f.EmployeeFundH = @FundH
                          AND f.GCRecord IS NULL AND ISNULL(f.FundStatus, 0) = 0)
END
