CREATE OR ALTER TRIGGER Update_BSCollectionsVoucherH ON BSCollectionsVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSCollectionsVoucherDocStatus (Oid, BSCollectionsVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfCollectionsVoucher, i.BSConfCollectionsVoucher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfCollectionsVoucher IS NOT NULL AND (d.BSConfCollectionsVoucher IS NULL OR d.BSConfCollectionsVoucher <> i.BSConfCollectionsVoucher)
    -- At a MakePositive stage the voucher's lines go to the budget ledger (BSDataBaseDetail), which the
    -- amendments' expected balances and the core vouchers' free balances read by account and segment,
    -- each line with its opposite side on the header's account, as the core's posting writes tblDataBaseDetail.
    INSERT INTO BSDataBaseDetail (Oid, VoucherName, SerialNo, DocDate, FinancialOperationDate, TransactionType, DrAmount, CrAmount, Amount, DrLocalAmount, CrLocalAmount, CurrencyRate, tblAccount, AccountRef, tblFund, ManualRef, ShortDescription, Description, LineDescription, PosterName, PostingDate, Automatic, Applied, Treated, OptimisticLockField)
    SELECT NEWID(), 'CollectionsVoucher', i.SerialNo, i.DocDate, i.FinancialOperationDate, 'C', 0, l.CrAmount, l.CrAmount, 0, l.CrAmount, 1, l.tblAccount, l.AccountRef, l.tblFund, i.ManualRef, i.ShortDescription, i.Description, l.LineDescription, u.UserName, GETDATE(), i.Automatic, 0, 0, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid JOIN BSConfCollectionsVoucher s ON s.Oid = i.BSConfCollectionsVoucher
    JOIN BSCollectionsVoucherD l ON l.BSCollectionsVoucherH = i.Oid LEFT JOIN SecuritySystemUser u ON u.Oid = i.LUUser
    WHERE s.MakePositive = 1 AND (d.BSConfCollectionsVoucher IS NULL OR d.BSConfCollectionsVoucher <> i.BSConfCollectionsVoucher) AND l.GCRecord IS NULL
    INSERT INTO BSDataBaseDetail (Oid, VoucherName, SerialNo, DocDate, FinancialOperationDate, TransactionType, DrAmount, CrAmount, Amount, DrLocalAmount, CrLocalAmount, CurrencyRate, tblAccount, AccountRef, tblFund, ManualRef, ShortDescription, Description, LineDescription, PosterName, PostingDate, Automatic, Applied, Treated, OptimisticLockField)
    SELECT NEWID(), 'CollectionsVoucher', i.SerialNo, i.DocDate, i.FinancialOperationDate, 'D', l.CrAmount, 0, l.CrAmount, l.CrAmount, 0, 1, i.tblAccount, i.AccountRef, ISNULL(i.tblFund, l.tblFund), i.ManualRef, i.ShortDescription, i.Description, l.LineDescription, u.UserName, GETDATE(), i.Automatic, 0, 0, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid JOIN BSConfCollectionsVoucher s ON s.Oid = i.BSConfCollectionsVoucher
    JOIN BSCollectionsVoucherD l ON l.BSCollectionsVoucherH = i.Oid LEFT JOIN SecuritySystemUser u ON u.Oid = i.LUUser
    WHERE s.MakePositive = 1 AND (d.BSConfCollectionsVoucher IS NULL OR d.BSConfCollectionsVoucher <> i.BSConfCollectionsVoucher) AND l.GCRecord IS NULL AND i.tblAccount IS NOT NULL
    -- An Inverte stage reverses them: each of the voucher's ledger rows again, with its amounts negated.
    INSERT INTO BSDataBaseDetail (Oid, VoucherName, SerialNo, DocDate, FinancialOperationDate, TransactionType, DrAmount, CrAmount, Amount, DrLocalAmount, CrLocalAmount, CurrencyRate, tblCurrency, tblAccount, AccountRef, tblFund, tblActivity, tblProject, tblSector, tblCostCenter, tblFundSource, ManualRef, ShortDescription, Description, LineDescription, PosterName, PostingDate, Automatic, Applied, Treated, OptimisticLockField)
    SELECT NEWID(), b.VoucherName, b.SerialNo, b.DocDate, b.FinancialOperationDate, b.TransactionType, -b.DrAmount, -b.CrAmount, -b.Amount, -b.DrLocalAmount, -b.CrLocalAmount, b.CurrencyRate, b.tblCurrency, b.tblAccount, b.AccountRef, b.tblFund, b.tblActivity, b.tblProject, b.tblSector, b.tblCostCenter, b.tblFundSource, b.ManualRef, b.ShortDescription, b.Description, b.LineDescription, u.UserName, GETDATE(), b.Automatic, 0, 0, 0
    FROM inserted i JOIN deleted d ON d.Oid = i.Oid JOIN BSConfCollectionsVoucher s ON s.Oid = i.BSConfCollectionsVoucher
    JOIN BSDataBaseDetail b ON b.VoucherName = 'CollectionsVoucher' AND b.SerialNo = i.SerialNo LEFT JOIN SecuritySystemUser u ON u.Oid = i.LUUser
    WHERE s.Inverte = 1 AND (d.BSConfCollectionsVoucher IS NULL OR d.BSConfCollectionsVoucher <> i.BSConfCollectionsVoucher) AND i.SerialNo > 0
END
