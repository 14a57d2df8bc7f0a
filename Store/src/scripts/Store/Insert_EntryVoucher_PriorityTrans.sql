CREATE OR ALTER TRIGGER Insert_EntryVoucher_PriorityTrans ON EntryVoucherH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- An entry voucher confirmed (a MakePositive status that is not Stopped) is recorded with its
    -- priority (StoreVouchersPriorityTrans, shown by the Priority Trans action): the voucher, its
    -- final number, the date and its priority.
    INSERT INTO StoreVouchersPriorityTrans (Oid, TargetOid, SerialNo, VoucherType, CRDate, Description, OptimisticLockField)
    SELECT NEWID(), i.Oid, i.SerialNo, N'Entry Voucher', GETDATE(),
        CASE i.Priority WHEN 1 THEN N'Low' WHEN 2 THEN N'Medium' WHEN 3 THEN N'High' END, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN EntryVoucherStatus s ON s.Oid = i.EntryVoucherStatus
    WHERE i.EntryVoucherStatus <> o.EntryVoucherStatus AND s.MakePositive = 1 AND ISNULL(s.Stopped, 0) = 0
END
