CREATE OR ALTER PROCEDURE ApprovedBankVoucher @Voucher uniqueidentifier
AS
BEGIN
    -- An approved salary voucher pays its lines: each salary line it pays adds the amount to
    -- what vouchers paid of it, and its salary run has a voucher.
    SET NOCOUNT ON
    UPDATE EmployeeSalaryD SET VoucherAmount = ISNULL(VoucherAmount, 0) + (SELECT ISNULL(SUM(vd.PaidEmployeeSalary), 0) FROM VoucherDetail vd
                                                                          WHERE vd.Voucher = @Voucher AND vd.EmployeeSalaryDetails = EmployeeSalaryD.Oid)
    WHERE Oid IN (SELECT EmployeeSalaryDetails FROM VoucherDetail WHERE Voucher = @Voucher)
    UPDATE Voucher SET Status = 1 WHERE Oid = @Voucher
    UPDATE EmployeeSalaryH SET CreatedVoucher = 1 WHERE Oid = (SELECT EmployeeSalaryH FROM Voucher WHERE Oid = @Voucher)
END
