CREATE OR ALTER TRIGGER Insert_ShippedVoucher_PriorityTrans ON ShippedVoucherH AFTER INSERT
AS
BEGIN
    SET NOCOUNT ON
    -- An issue voucher (final from the start) is recorded with its priority when it is saved
    -- (StoreVouchersPriorityTrans, shown by the Priority Trans action): the voucher, its number,
    -- the date and its priority.
    INSERT INTO StoreVouchersPriorityTrans (Oid, TargetOid, SerialNo, VoucherType, CRDate, Description, OptimisticLockField)
    SELECT NEWID(), i.Oid, i.SerialNo, N'Issue Voucher', GETDATE(),
        CASE i.Priority WHEN 1 THEN N'Low' WHEN 2 THEN N'Medium' WHEN 3 THEN N'High' END, 0
    FROM inserted i
END
