CREATE OR ALTER TRIGGER CreateVoucherDetail ON Voucher AFTER INSERT
AS
BEGIN
    -- A new salary voucher gets its lines from its salary run. To a bank: every line of the run
    -- paid through that bank in the voucher's currency (of its department and bank branch when
    -- chosen, within the salary band of a category voucher) that still has salary to pay; the
    -- full remainder, a ratio of the net salary or a fixed amount of it. To the treasurer: one
    -- line for its employee with its value. SumSalary is the total paid.
    SET NOCOUNT ON
    DECLARE @V uniqueidentifier
    SELECT TOP 1 @V = Oid FROM inserted
    IF @V IS NULL RETURN

    INSERT INTO VoucherDetail (Oid, Voucher, Employee, EmployeeSalaryDetails, BasicEmployeeSalary, PaidEmployeeSalary, EmployeeName,
           EmployeeId, EmployeeAcountNumber, BankAccountNumber, SavingFundBalance, Exception, TempPaidSalary, OptimisticLockField)
    SELECT NEWID(), v.Oid, d.HrEmployee, d.Oid, d.NetSalary,
           CASE v.VoucherType
               WHEN 1 THEN CASE WHEN d.NetSalary * v.SalaryRatio / 100 < r.Remaining THEN d.NetSalary * v.SalaryRatio / 100 ELSE r.Remaining END
               WHEN 2 THEN CASE WHEN v.SalaryAmount < r.Remaining THEN v.SalaryAmount ELSE r.Remaining END
               ELSE r.Remaining
           END,
           d.EmployeeName, d.EmployeeId, d.AccountNo, d.BankAccountNumber, ISNULL(d.SavingFundBalance, 0), 0, 0, 0
    FROM inserted v
    JOIN EmployeeSalaryD d ON d.EmployeeSalaryH = v.EmployeeSalaryH
    JOIN HrEmployee e ON e.Oid = d.HrEmployee
    JOIN (SELECT x.Oid, x.NetSalary - ISNULL((SELECT SUM(vd.PaidEmployeeSalary) FROM VoucherDetail vd
                                              JOIN BasicDefinition b ON b.Oid = vd.Voucher
                                              WHERE vd.EmployeeSalaryDetails = x.Oid AND b.GCRecord IS NULL), 0) AS Remaining
          FROM EmployeeSalaryD x) r ON r.Oid = d.Oid
    WHERE v.VoucherRecipient = 0 AND d.GCRecord IS NULL AND d.Bank = v.Bank
          AND (d.Currency IS NULL OR d.Currency = v.SalaryCurrency)
          AND (ISNULL(v.SelectDepartment, 0) = 0 OR e.Department = v.Department)
          AND (v.BankBranch IS NULL OR e.BankBranch = v.BankBranch)
          AND (ISNULL(v.VoucherType, 0) <> 3 OR (d.NetSalary >= v.MinimumSalary AND d.NetSalary <= v.MaximumSalary))
          AND r.Remaining > 0

    INSERT INTO VoucherDetail (Oid, Voucher, Employee, EmployeeSalaryDetails, BasicEmployeeSalary, PaidEmployeeSalary, EmployeeName,
           EmployeeId, EmployeeAcountNumber, BankAccountNumber, SavingFundBalance, Exception, TempPaidSalary, OptimisticLockField)
    SELECT NEWID(), v.Oid, v.Employee, d.Oid, ISNULL(d.NetSalary, 0), ISNULL(v.Value, 0), t.NativeName, e.CardNo, e.AccountNo,
           e.BankAccount, 0, 0, 0, 0
    FROM inserted v
    JOIN HrEmployee e ON e.Oid = v.Employee
    JOIN tblEmployee t ON t.Oid = e.Oid
    LEFT JOIN EmployeeSalaryD d ON d.EmployeeSalaryH = v.EmployeeSalaryH AND d.HrEmployee = v.Employee AND d.GCRecord IS NULL
    WHERE v.VoucherRecipient = 1

    UPDATE Voucher SET SumSalary = (SELECT ISNULL(SUM(PaidEmployeeSalary), 0) FROM VoucherDetail WHERE Voucher = @V) WHERE Oid = @V
END
