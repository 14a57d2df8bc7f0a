CREATE OR ALTER PROCEDURE RMISCreateJournalVoucher
    @User uniqueidentifier,
    @Serial bigint,
    @Description nvarchar(100),
    @JVoucherType int
AS
BEGIN
    -- A journal voucher of the general ledger made of the revenue entries that a transfer has
    -- marked with its serial (FundJVoucherNo): a debit line for each 'D' entry, a credit line for
    -- each 'C' entry. It is made as a new automatic voucher (the serial is the temporary number a
    -- new voucher takes, status SerialNo 0), so the ledger's own workflow audits and posts it.
    IF NOT EXISTS (SELECT 1 FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND TranferStatus = 2)
        RETURN
    DECLARE @Voucher uniqueidentifier = NEWID()
    DECLARE @Now datetime = GETDATE()
    DECLARE @Dr float = (SELECT ISNULL(SUM(LocalTotalAmount), 0) FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND TranferStatus = 2 AND TransactionType = 'D')
    DECLARE @Cr float = (SELECT ISNULL(SUM(LocalTotalAmount), 0) FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND TranferStatus = 2 AND TransactionType = 'C')
    IF NOT EXISTS (SELECT 1 FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblJournalVoucherH', 'FundAccountingSys.Module')
    INSERT INTO tblNoteHeader (Oid, OptimisticLockField, ObjectType)
    VALUES (@Voucher, 0, (SELECT OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'))
    INSERT INTO tblJournalVoucherH (Oid, IsPrinted, SerialNo, PreviousSerialNo, CheckCell, LocalDrTotal, LocalCrTotal,
        Description, ShortDescription, CRDate, CRUser, LUDate, LUUser, JournalVoucheDate, FinancialOperationDate,
        tblJVoucherType, tblConfJournalVoucherStatus, UnderInvert, WaitingInvert, Automatic,
        _dmaxSerial, FirstSaveFlag, _IsInvert, HCanPost_freebalance, IsValidNumOfFunds)
    VALUES (@Voucher, 0, @Serial, @Serial, 0, ROUND(@Dr, 3), ROUND(@Cr, 3),
        @Description, @Description, @Now, @User, @Now, @User, @Now, DATEADD(second, -1, DATEADD(day, 1, CONVERT(date, @Now))),
        (SELECT t.Oid FROM tblJVoucherType t JOIN BasicDefinitionObject b ON b.Oid = t.Oid WHERE b.SerialNo = @JVoucherType AND b.GCRecord IS NULL),
        (SELECT Oid FROM tblConfJournalVoucherStatus WHERE SerialNo = 0 AND GCRecord IS NULL), 0, 0, 1,
        (SELECT COUNT(*) FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND TranferStatus = 2), 1, 0, 1, 1)
    INSERT INTO tblJournalVoucherD (Oid, SerialNo, tblJournalVoucherH, transactionType, tblAccount, tblAccountRef,
        tblFund, tblFundSource, tblActivity, FundName, FundSourceName, ActivityName, tblCurrency, CurrencyRate, Amount,
        LocalDrAmount, LocalCrAmount, LineDescription, CRDate, CRUser, LUDate, LUUser, SelectedAssets, isImported, OptimisticLockField)
    SELECT NEWID(), ROW_NUMBER() OVER (ORDER BY d.SerialNo, d.TransactionType DESC, d.NoteNo), @Voucher,
        CASE WHEN d.TransactionType = 'D' THEN 0 ELSE 1 END, d.Account, d.SubAccount,
        d.Fund, d.FundSource, d.Activity,
        (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = d.Fund),
        (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = d.FundSource),
        (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = d.Activity),
        d.tblCurrency, d.CurrencyRate, ROUND(d.TotalAmount, 2),
        CASE WHEN d.TransactionType = 'D' THEN d.LocalTotalAmount ELSE 0 END,
        CASE WHEN d.TransactionType = 'C' THEN d.LocalTotalAmount ELSE 0 END,
        d.DocumentName2 + ' ' + CONVERT(nvarchar(20), d.NoteNo) + ' - ' + ISNULL(c.NativeName, ''),
        @Now, @User, @Now, @User, 0, 0, 0
    FROM RMISDBDetail d LEFT JOIN tblRMISCustomer c ON c.Oid = d.CustomerName
    WHERE d.FundJVoucherNo = @Serial AND d.TranferStatus = 2
END
