CREATE OR ALTER VIEW SalaryItemsView
AS
-- Each item of each calculated salary (EmployeeSalaryItem) beside its employee's salary row
-- (EmployeeSalaryD): the employee, his account, total and net salary, and the item's note,
-- reference, order, tax status, cadre type and amount.
SELECT s.TotalSalary, i.TaxStatus, i.CadreType, i.Note, i.TransAmount, i.[Order], i.NoteRef,
    s.EmployeeName, s.EmployeeNo, s.NetSalary, s.AccountNo
FROM EmployeeSalaryItem i
INNER JOIN EmployeeSalaryD s ON s.Oid = i.EmployeeSalaryD
WHERE i.GCRecord IS NULL AND s.GCRecord IS NULL
