CREATE OR ALTER TRIGGER UpdateVoucherDetail ON Voucher AFTER UPDATE
AS
BEGIN
    -- A salary voucher saved again (approved, edited) keeps the total of its lines as SumSalary.
    SET NOCOUNT ON
    UPDATE Voucher SET SumSalary = (SELECT ISNULL(SUM(d.PaidEmployeeSalary), 0) FROM VoucherDetail d WHERE d.Voucher = Voucher.Oid)
    WHERE Oid IN (SELECT Oid FROM inserted)
          AND ISNULL(SumSalary, 0) <> (SELECT ISNULL(SUM(d.PaidEmployeeSalary), 0) FROM VoucherDetail d WHERE d.Voucher = Voucher.Oid)
END
