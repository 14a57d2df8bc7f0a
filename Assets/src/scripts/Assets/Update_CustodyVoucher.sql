CREATE OR ALTER TRIGGER Update_CustodyVoucher ON assetsCustodyVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every status the voucher takes is kept in its history, with the user who saved it
    INSERT INTO assetsCustodyVoucherDocStatus (Oid, assetsCustodyVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.assetsStatus, i.assetsStatus, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.assetsStatus IS NOT NULL AND (d.assetsStatus IS NULL OR d.assetsStatus <> i.assetsStatus)
END
