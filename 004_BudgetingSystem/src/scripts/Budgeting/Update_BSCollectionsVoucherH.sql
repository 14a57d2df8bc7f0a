CREATE OR ALTER TRIGGER Update_BSCollectionsVoucherH ON BSCollectionsVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSCollectionsVoucherDocStatus (Oid, BSCollectionsVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfCollectionsVoucher, i.BSConfCollectionsVoucher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfCollectionsVoucher IS NOT NULL AND (d.BSConfCollectionsVoucher IS NULL OR d.BSConfCollectionsVoucher <> i.BSConfCollectionsVoucher)
END
