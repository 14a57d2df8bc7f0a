CREATE OR ALTER PROCEDURE TestSP @SalaryMonth int
AS
BEGIN
    -- Every salary item of the month's salary run, with the employee and sub-department of its
    -- line: the rows of the total salary and deductions report.
    SET NOCOUNT ON
    SELECT i.Oid, i.EmployeeSalaryD, i.CadreType, i.TaxStatus, i.Note, i.Amount, i.CurrencyNo, i.CurrencyName, i.CurrencyRate,
           i.SalaryItem, i.TransAmount, i.TransType, i.SerialNo, i.NativeName, i.ForigenName, i.CRDate, i.CRUser, i.LUDate,
           i.LUUser, i.[Order], i.CostCenter, i.Project, i.Fund, i.Activity, i.Currency, i.Account, i.OptimisticLockField,
           i.GCRecord, i.NoteRef, i.SalaryGroup, i.ItemType, i.ItemSerialNo, i.CalculatingRetirement, i.AccountRef, i.FundSource,
           d.EmployeeName, d.SupDepartmentName
    FROM EmployeeSalaryItem i
    JOIN EmployeeSalaryD d ON d.Oid = i.EmployeeSalaryD
    JOIN EmployeeSalaryH h ON h.Oid = d.EmployeeSalaryH
    WHERE h.SalaryMonth = @SalaryMonth AND h.GCRecord IS NULL AND d.GCRecord IS NULL AND i.GCRecord IS NULL
    ORDER BY d.EmployeeName, i.[Order]
END
