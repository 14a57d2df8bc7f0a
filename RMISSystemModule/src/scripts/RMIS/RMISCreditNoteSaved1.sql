CREATE OR ALTER PROCEDURE RMISCreditNoteSaved1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @NoteDate datetime,
    @InvoiceStatus int,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @CreditNo bigint,
    @Amount float,
    @SerialNo bigint,
    @Detail uniqueidentifier
AS
BEGIN
    -- A saved credit note settles the debt line @Detail: the customer is credited with the amount,
    -- on the account a receipt would credit (RMISReceiptVoucherSaved1). The debt line and the
    -- credit share the entry number in CreditSerialNo, by which a cancellation finds the credit.
    INSERT INTO RMISDBDetail (Oid, SerialNo, CreditSerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, @SerialNo, GETDATE(), GETDATE(), @Detail, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate,
        @Revenue, d.SubRevenue, d.SubSubRevenue, d.AgreementNo, 'C', @CreditNo, 'Credit Note', N'إشعار دائن',
        d.Invoice_Type,
        CASE WHEN @DocumentName = 'Revenue Invoice' AND r.Revenue_Status = 3 THEN r.tblAccount ELSE r.DebitAccount END,
        CASE WHEN @DocumentName = 'Revenue Invoice' AND r.Revenue_Status = 3 THEN NULL ELSE r.SubAccount END,
        CASE WHEN @DocumentName = 'Revenue Invoice' AND r.Revenue_Status = 3 THEN r.Fund ELSE r.DebitFund END,
        CASE WHEN @DocumentName = 'Revenue Invoice' AND r.Revenue_Status = 3 THEN r.FundSource ELSE NULL END,
        CASE WHEN @DocumentName = 'Revenue Invoice' AND r.Revenue_Status = 3 THEN r.Activity ELSE NULL END,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN RMISDBDetail d ON d.Oid = @Detail
    WHERE c.Oid = @Customer
    UPDATE RMISDBDetail SET CreditSerialNo = @SerialNo WHERE Oid = @Detail
END
