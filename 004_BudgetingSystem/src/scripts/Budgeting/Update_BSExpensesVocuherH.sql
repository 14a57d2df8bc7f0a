CREATE OR ALTER TRIGGER Update_BSExpensesVocuherH ON BSExpensesVocuherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSExpensesVocuherDocStatus (Oid, BSExpensesVocuherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfExpensesVocuher, i.BSConfExpensesVocuher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfExpensesVocuher IS NOT NULL AND (d.BSConfExpensesVocuher IS NULL OR d.BSConfExpensesVocuher <> i.BSConfExpensesVocuher)
END
