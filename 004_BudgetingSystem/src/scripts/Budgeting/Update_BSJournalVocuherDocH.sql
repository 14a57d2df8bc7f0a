CREATE OR ALTER TRIGGER Update_BSJournalVocuherDocH ON BSJournalVocuherDocH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSJournalVocuherDocDocStatus (Oid, BSJournalVocuherDocH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfJournalVocuherDoc, i.BSConfJournalVocuherDoc, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfJournalVocuherDoc IS NOT NULL AND (d.BSConfJournalVocuherDoc IS NULL OR d.BSConfJournalVocuherDoc <> i.BSConfJournalVocuherDoc)
END
