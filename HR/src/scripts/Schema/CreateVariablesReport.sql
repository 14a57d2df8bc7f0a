CREATE OR ALTER PROCEDURE CreateVariablesReport @SalaryH uniqueidentifier
AS
BEGIN
    -- The monthly variables of a salary run: each employee whose net salary changed from the
    -- previous run by more than the general settings' boundary, and each employee new in this
    -- run, with the amount added or discounted. The run is marked as having its variables.
    SET NOCOUNT ON
    DECLARE @Month int, @Prev uniqueidentifier, @Boundary float, @NewName nvarchar(100), @Serial int
    SELECT @Month = SalaryMonth FROM EmployeeSalaryH WHERE Oid = @SalaryH
    IF @Month IS NULL RETURN
    SELECT TOP 1 @Prev = Oid FROM EmployeeSalaryH WHERE GCRecord IS NULL AND SalaryMonth < @Month ORDER BY SalaryMonth DESC
    SELECT TOP 1 @Boundary = ISNULL(MonthlyValueChangeBoundary, 0), @NewName = ISNULL(ArabicForNewEmployeeOrStoped, N'موظف جديد أو كان متوقف')
    FROM GeneralSetting
    SET @Boundary = ISNULL(@Boundary, 0)
    SET @NewName = ISNULL(@NewName, N'موظف جديد أو كان متوقف')
    SELECT @Serial = ISNULL(MAX(CONVERT(int, SerialNo)), 0) FROM MonthlyVariables WHERE GCRecord IS NULL

    DELETE FROM MonthlyVariables WHERE SalaryMonth = CONVERT(nvarchar(10), @Month)

    INSERT INTO MonthlyVariables (Oid, SerialNo, EmployeeNumber, EmployeeName, HrEmployee, Description, SalaryMonth, AmountAdded,
           AmountDiscount, PreviousSalary, CurrentSalary, OptimisticLockField)
    SELECT NEWID(), CONVERT(nvarchar(20), @Serial + ROW_NUMBER() OVER (ORDER BY d.EmployeeNo)), CONVERT(nvarchar(20), d.EmployeeNo),
           d.EmployeeName, d.HrEmployee,
           CASE WHEN p.Oid IS NULL THEN @NewName ELSE N'راتب' END,
           CONVERT(nvarchar(10), @Month),
           CASE WHEN d.NetSalary > ISNULL(p.NetSalary, 0) THEN d.NetSalary - ISNULL(p.NetSalary, 0) ELSE 0 END,
           CASE WHEN d.NetSalary < ISNULL(p.NetSalary, 0) THEN ISNULL(p.NetSalary, 0) - d.NetSalary ELSE 0 END,
           ISNULL(p.NetSalary, 0), d.NetSalary, 0
    FROM EmployeeSalaryD d
    LEFT JOIN EmployeeSalaryD p ON p.EmployeeSalaryH = @Prev AND p.HrEmployee = d.HrEmployee AND p.GCRecord IS NULL
    WHERE d.EmployeeSalaryH = @SalaryH AND d.GCRecord IS NULL
          AND (p.Oid IS NULL OR ABS(d.NetSalary - p.NetSalary) > @Boundary)

    UPDATE EmployeeSalaryH SET HasMonthlyVariables = 1 WHERE Oid = @SalaryH
END
