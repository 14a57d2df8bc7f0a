CREATE OR ALTER PROCEDURE ApprovedCalculateSalary @SalaryH uniqueidentifier
AS
BEGIN
    -- Approving a salary run makes its loan installments paid: each loan's payments are totalled
    -- and a loan paid in full is closed. Each employee's total salary becomes the last one.
    SET NOCOUNT ON
    DECLARE @Month int
    SELECT @Month = SalaryMonth FROM EmployeeSalaryH WHERE Oid = @SalaryH
    IF @Month IS NULL RETURN

    UPDATE EmployeeLoanD SET Calculated = 1 WHERE ExecuteMonth = @Month AND Type = 2 AND GCRecord IS NULL
    UPDATE EmployeeLoanH SET TotalLoansPayments = (SELECT ISNULL(SUM(PayAmount), 0) FROM EmployeeLoanD d
                                                   WHERE d.EmployeeLoanH = EmployeeLoanH.Oid AND d.GCRecord IS NULL)
    WHERE Oid IN (SELECT EmployeeLoanH FROM EmployeeLoanD WHERE ExecuteMonth = @Month AND Type = 2 AND GCRecord IS NULL)
    UPDATE EmployeeLoanH SET Paid = 1
    WHERE Oid IN (SELECT EmployeeLoanH FROM EmployeeLoanD WHERE ExecuteMonth = @Month AND Type = 2 AND GCRecord IS NULL)
          AND TotalLoansPayments >= LoanAmount

    UPDATE HrEmployee SET LastTotalSalaryBeforeUpdate = LastTotalSalary,
                          LastTotalSalary = (SELECT TOP 1 d.TotalSalary FROM EmployeeSalaryD d
                                             WHERE d.EmployeeSalaryH = @SalaryH AND d.HrEmployee = HrEmployee.Oid)
    WHERE Oid IN (SELECT HrEmployee FROM EmployeeSalaryD WHERE EmployeeSalaryH = @SalaryH)
END
