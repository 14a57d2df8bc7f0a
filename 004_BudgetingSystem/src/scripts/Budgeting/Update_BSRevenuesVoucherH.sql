CREATE OR ALTER TRIGGER Update_BSRevenuesVoucherH ON BSRevenuesVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSRevenuesVoucherDocStatus (Oid, BSRevenuesVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfRevenuesVoucher, i.BSConfRevenuesVoucher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfRevenuesVoucher IS NOT NULL AND (d.BSConfRevenuesVoucher IS NULL OR d.BSConfRevenuesVoucher <> i.BSConfRevenuesVoucher)
END
