CREATE OR ALTER PROCEDURE RMISReceiptVoucherSaved1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @Detail uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint,
    @VoucherType int
AS
BEGIN
    -- A saved receipt voucher pays the debt line @Detail: the customer is credited with what the
    -- voucher pays, on the revenue's receivable account; a revenue invoice of a revenue that is
    -- not periodic was never carried to the ledger as a debt, so its payment goes to the
    -- revenue's own account.
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        VoucherType, Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Detail, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate,
        @Revenue, d.SubRevenue, d.SubSubRevenue, d.AgreementNo, 'C', @ReceiptNo, 'Receipt Voucher', N'سند قبض',
        @VoucherType, d.Invoice_Type,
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
END
