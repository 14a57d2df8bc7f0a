CREATE OR ALTER PROCEDURE SalarySlipSP @EmployeeNameParam nvarchar(100), @SalaryMonthParam int, @SubDepartmentParam nvarchar(100), @Type int
AS
BEGIN
    -- The salary slips of a month: each salary item with its line and run, the employee's tenure
    -- date and job title; of one employee (1), of one sub-department (2) or of everyone (3).
    SET NOCOUNT ON
    SELECT h.*, d.*, i.*, e.TenureDate, (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.JobTitle) AS jobtitle
    FROM EmployeeSalaryH h
    JOIN EmployeeSalaryD d ON d.EmployeeSalaryH = h.Oid
    JOIN EmployeeSalaryItem i ON i.EmployeeSalaryD = d.Oid
    LEFT JOIN HrEmployee e ON e.Oid = d.HrEmployee
    WHERE h.SalaryMonth = @SalaryMonthParam AND h.GCRecord IS NULL AND d.GCRecord IS NULL AND i.GCRecord IS NULL
          AND (@Type = 3 OR (@Type = 1 AND d.EmployeeName = @EmployeeNameParam) OR (@Type = 2 AND d.SupDepartmentName = @SubDepartmentParam))
    ORDER BY d.EmployeeName, i.[Order]
END
