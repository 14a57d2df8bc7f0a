CREATE OR ALTER PROCEDURE RMISReceiptVoucherSaved2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint,
    @CheckNo bigint,
    @CheckDate datetime,
    @CheckRef bigint,
    @VoucherType int,
    @Detail uniqueidentifier
AS
BEGIN
    -- A saved receipt voucher pays the debit note of a returned cheque (@Detail): the customer is
    -- credited on the revenue's receivable account, with the cheque the note was raised for.
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        VoucherType, CheckNo, CheckDate, checkRef, Account, SubAccount, Fund,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Detail, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate,
        @Revenue, d.SubRevenue, d.SubSubRevenue, d.AgreementNo, 'C', @ReceiptNo, 'Receipt Voucher', N'سند قبض',
        @VoucherType, @CheckNo, @CheckDate, @CheckRef, r.DebitAccount, r.SubAccount, r.DebitFund,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN RMISDBDetail d ON d.Oid = @Detail
    WHERE c.Oid = @Customer
END
