CREATE OR ALTER TRIGGER Update_BSJournalVocuherDocH ON BSJournalVocuherDocH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSJournalVocuherDocDocStatus (Oid, BSJournalVocuherDocH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfJournalVocuherDoc, i.BSConfJournalVocuherDoc, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfJournalVocuherDoc IS NOT NULL AND (d.BSConfJournalVocuherDoc IS NULL OR d.BSConfJournalVocuherDoc <> i.BSConfJournalVocuherDoc)
    -- At a MakePositive stage the voucher's lines go to the budget ledger (BSDataBaseDetail), which the
    -- amendments' expected balances and the core vouchers' free balances read by account and segment,
    -- as the core's posting writes tblDataBaseDetail; DrAmount and CrAmount are the local amounts.
    INSERT INTO BSDataBaseDetail (Oid, VoucherName, SerialNo, DocDate, FinancialOperationDate, TransactionType, DrAmount, CrAmount, Amount, DrLocalAmount, CrLocalAmount, CurrencyRate, tblCurrency, tblAccount, AccountRef, tblFund, tblActivity, tblProject, tblSector, tblCostCenter, tblFundSource, ManualRef, ShortDescription, Description, LineDescription, PosterName, PostingDate, Automatic, Applied, Treated, OptimisticLockField)
    SELECT NEWID(), 'JournalVocuher', i.SerialNo, i.DocDate, i.FinancialOperationDate, CASE WHEN l.TransactionType = 1 THEN 'C' ELSE 'D' END, l.DrLocalAmount, l.CrLocalAmount, l.Amount, l.DrLocalAmount, l.CrLocalAmount, l.CurrencyRate, l.tblCurrency, l.tblAccount, l.AccountRef, l.tblFund, l.tblActivity, l.tblProject, l.tblSector, l.tblCostCenter, l.tblFundSource, i.ManualRef, i.ShortDescription, i.Description, l.LineDescription, u.UserName, GETDATE(), i.Automatic, 0, 0, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid JOIN BSConfJournalVocuherDoc s ON s.Oid = i.BSConfJournalVocuherDoc
    JOIN BSJournalVocuherDocD l ON l.BSJournalVocuherDocH = i.Oid LEFT JOIN SecuritySystemUser u ON u.Oid = i.LUUser
    WHERE s.MakePositive = 1 AND (d.BSConfJournalVocuherDoc IS NULL OR d.BSConfJournalVocuherDoc <> i.BSConfJournalVocuherDoc) AND l.GCRecord IS NULL
    -- An Inverte stage reverses them: each of the voucher's ledger rows again, with its amounts negated.
    INSERT INTO BSDataBaseDetail (Oid, VoucherName, SerialNo, DocDate, FinancialOperationDate, TransactionType, DrAmount, CrAmount, Amount, DrLocalAmount, CrLocalAmount, CurrencyRate, tblCurrency, tblAccount, AccountRef, tblFund, tblActivity, tblProject, tblSector, tblCostCenter, tblFundSource, ManualRef, ShortDescription, Description, LineDescription, PosterName, PostingDate, Automatic, Applied, Treated, OptimisticLockField)
    SELECT NEWID(), b.VoucherName, b.SerialNo, b.DocDate, b.FinancialOperationDate, b.TransactionType, -b.DrAmount, -b.CrAmount, -b.Amount, -b.DrLocalAmount, -b.CrLocalAmount, b.CurrencyRate, b.tblCurrency, b.tblAccount, b.AccountRef, b.tblFund, b.tblActivity, b.tblProject, b.tblSector, b.tblCostCenter, b.tblFundSource, b.ManualRef, b.ShortDescription, b.Description, b.LineDescription, u.UserName, GETDATE(), b.Automatic, 0, 0, 0
    FROM inserted i JOIN deleted d ON d.Oid = i.Oid JOIN BSConfJournalVocuherDoc s ON s.Oid = i.BSConfJournalVocuherDoc
    JOIN BSDataBaseDetail b ON b.VoucherName = 'JournalVocuher' AND b.SerialNo = i.SerialNo LEFT JOIN SecuritySystemUser u ON u.Oid = i.LUUser
    WHERE s.Inverte = 1 AND (d.BSConfJournalVocuherDoc IS NULL OR d.BSConfJournalVocuherDoc <> i.BSConfJournalVocuherDoc) AND i.SerialNo > 0
END
