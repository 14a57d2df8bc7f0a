CREATE OR ALTER TRIGGER Update_BSRepaymentsVocuherH ON BSRepaymentsVocuherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSRepaymentsVocuherDocStatus (Oid, BSRepaymentsVocuherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfRepaymentsVocuher, i.BSConfRepaymentsVocuher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfRepaymentsVocuher IS NOT NULL AND (d.BSConfRepaymentsVocuher IS NULL OR d.BSConfRepaymentsVocuher <> i.BSConfRepaymentsVocuher)
END
