CREATE OR ALTER PROCEDURE RMISPeriodicCancellationNote
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @Revenue uniqueidentifier,
    @Agreement uniqueidentifier,
    @NoteNo bigint,
    @Detail uniqueidentifier
AS
BEGIN
    -- Cancellation note @NoteNo cancels the unpaid debt @Detail of a periodic revenue, which the
    -- ledger already holds: the revenue is debited and the receivable credited back, and the two
    -- entries go to the general ledger at once in a journal voucher.
    DECLARE @SerialNo bigint = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    DECLARE @Rate float = (SELECT ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE Oid = @Currency)
    IF @Rate IS NULL SET @Rate = 1
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus, FundJVoucherNo,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Detail, 2, @Serial,
        c.SerialNo, @Customer, @Currency, @Rate, @Amount, @Amount * @Rate, @Amount * @Rate,
        @Revenue, d.SubRevenue, d.SubSubRevenue, @Agreement, 'D', @NoteNo, 'Cancellation Note', N'إشعار إلغاء',
        d.Invoice_Type, r.tblAccount, NULL, r.Fund, r.FundSource, r.Activity,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN RMISDBDetail d ON d.Oid = @Detail
    WHERE c.Oid = @Customer
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus, FundJVoucherNo,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Detail, 2, @Serial,
        c.SerialNo, @Customer, @Currency, @Rate, @Amount, @Amount * @Rate, @Amount * @Rate,
        @Revenue, d.SubRevenue, d.SubSubRevenue, @Agreement, 'C', @NoteNo, 'Cancellation Note', N'إشعار إلغاء',
        d.Invoice_Type, ISNULL(d.Account, r.DebitAccount), ISNULL(d.SubAccount, r.SubAccount), ISNULL(d.Fund, r.DebitFund), NULL, NULL,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN RMISDBDetail d ON d.Oid = @Detail
    WHERE c.Oid = @Customer
    EXEC RMISCreateJournalVoucher @User, @Serial, N'إشعار إلغاء', 1
END
