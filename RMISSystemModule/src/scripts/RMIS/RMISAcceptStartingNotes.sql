CREATE OR ALTER PROCEDURE RMISAcceptStartingNotes
    @User uniqueidentifier
AS
BEGIN
    -- The opening notes in status 0 are locked (status 1) and become their customers' debts: each
    -- one an unpaid entry debited to its revenue's receivable account, against the revenue's own
    -- account, under its own entry number, ready to go to the ledger as the opening voucher.
    DECLARE @Base bigint = (SELECT ISNULL(MAX(SerialNo), 0) FROM RMISDBDetail)
    DECLARE @Currency uniqueidentifier = (SELECT TOP 1 Oid FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    DECLARE @Rate float = (SELECT TOP 1 ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    IF @Rate IS NULL SET @Rate = 1
    CREATE TABLE #notes (Oid uniqueidentifier, SerialNo bigint, NOTE_DATE datetime, CUSTOMER uniqueidentifier, REVENUE uniqueidentifier,
        SUB_REVENUE uniqueidentifier, SUB_SUB_REVENUE uniqueidentifier, Agreement_No uniqueidentifier, STARTING_BALANCE float, Entry bigint)
    INSERT INTO #notes (Oid, SerialNo, NOTE_DATE, CUSTOMER, REVENUE, SUB_REVENUE, SUB_SUB_REVENUE, Agreement_No, STARTING_BALANCE, Entry)
    SELECT h.Oid, h.SerialNo, h.NOTE_DATE, h.CUSTOMER, h.REVENUE, h.SUB_REVENUE, h.SUB_SUB_REVENUE, h.Agreement_No,
        h.STARTING_BALANCE, ROW_NUMBER() OVER (ORDER BY h.SerialNo)
    FROM RMIS_STARTING_NOTE_H h
    WHERE h.GCRecord IS NULL AND h.tblConfRMISStartingNoteStatus = (SELECT Oid FROM tblConfRMISStartingNoteStatus WHERE SerialNo = 0 AND GCRecord IS NULL)
    UPDATE #notes SET Entry = Entry + @Base
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus, InvoiceStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount, PrevPayment,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Account, SubAccount, Fund, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), n.Entry, n.NOTE_DATE, GETDATE(), n.Oid, 1, 1,
        c.SerialNo, n.CUSTOMER, @Currency, @Rate, n.STARTING_BALANCE, n.STARTING_BALANCE * @Rate, n.STARTING_BALANCE * @Rate, 0,
        n.REVENUE, n.SUB_REVENUE, n.SUB_SUB_REVENUE, n.Agreement_No, 'D', n.SerialNo, 'Openning Voucher', N'سند افتتاحي',
        r.DebitAccount, r.SubAccount, r.DebitFund, GETDATE(), @User, GETDATE(), @User, 0
    FROM #notes n JOIN tblRMISCustomer c ON c.Oid = n.CUSTOMER JOIN tblRMISRevenue r ON r.Oid = n.REVENUE
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Account, Fund, FundSource, Activity, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), n.Entry, n.NOTE_DATE, GETDATE(), n.Oid, 1,
        c.SerialNo, n.CUSTOMER, @Currency, @Rate, n.STARTING_BALANCE, n.STARTING_BALANCE * @Rate, n.STARTING_BALANCE * @Rate,
        n.REVENUE, n.SUB_REVENUE, n.SUB_SUB_REVENUE, n.Agreement_No, 'C', n.SerialNo, 'Openning Voucher', N'سند افتتاحي',
        r.tblAccount, r.Fund, r.FundSource, r.Activity, GETDATE(), @User, GETDATE(), @User, 0
    FROM #notes n JOIN tblRMISCustomer c ON c.Oid = n.CUSTOMER JOIN tblRMISRevenue r ON r.Oid = n.REVENUE
    UPDATE RMIS_STARTING_NOTE_H SET tblConfRMISStartingNoteStatus = (SELECT Oid FROM tblConfRMISStartingNoteStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE Oid IN (SELECT Oid FROM #notes)
    DROP TABLE #notes
END
