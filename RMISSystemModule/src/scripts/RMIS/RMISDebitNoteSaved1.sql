CREATE OR ALTER PROCEDURE RMISDebitNoteSaved1
    @User uniqueidentifier,
    @DebitNo bigint,
    @Customer uniqueidentifier,
    @Revenue uniqueidentifier,
    @Amount float,
    @LocalAmount float,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @DocumentName nvarchar(100),
    @NoteNo bigint,
    @Detail uniqueidentifier
AS
BEGIN
    -- A line of a saved debit note reverses the credit @Detail (of receipt voucher or credit note
    -- @NoteNo): the customer owes the amount again, an unpaid debt debited to the account the
    -- credit went to.
    DECLARE @SerialNo bigint = (SELECT MAX(SerialNo) FROM RMISDBDetail WHERE DocumentName = 'Debit Note' AND NoteNo = @DebitNo AND CustomerName = @Customer AND TranferStatus = 1)
    IF @SerialNo IS NULL
        SET @SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus, InvoiceStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount, PrevPayment,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Detail, 1, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @LocalAmount, @LocalAmount, 0,
        @Revenue, d.SubRevenue, d.SubSubRevenue, d.AgreementNo, 'D', @DebitNo, 'Debit Note', N'إشعار مدين',
        d.Invoice_Type, ISNULL(d.Account, r.DebitAccount), d.SubAccount, ISNULL(d.Fund, r.DebitFund), d.FundSource, d.Activity,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN RMISDBDetail d ON d.Oid = @Detail
    WHERE c.Oid = @Customer
END
