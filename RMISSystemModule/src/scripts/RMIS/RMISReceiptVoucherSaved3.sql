CREATE OR ALTER PROCEDURE RMISReceiptVoucherSaved3
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @PaymentMethod uniqueidentifier,
    @CurrencyRate float,
    @ReceiptNo bigint,
    @VoucherType int,
    @Line uniqueidentifier
AS
BEGIN
    -- A payment line of a saved receipt voucher: the money received is debited to the bank
    -- account the line names, or else to the cash account of the user who received it
    -- (UserAccount). It takes the entry number of the voucher's other entries.
    DECLARE @SerialNo bigint = (SELECT MAX(SerialNo) FROM RMISDBDetail WHERE DocumentName = 'Receipt Voucher' AND NoteNo = @ReceiptNo AND CustomerName = @Customer AND TranferStatus = 1)
    IF @SerialNo IS NULL
        SET @SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        TransactionType, NoteNo, DocumentName, DocumentName2, VoucherType, PaymentMethod,
        CheckNo, CheckDate, BankNo, BankBranch, AccountNo, BankAccount, Account, SubAccount, Fund,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), @Line, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate,
        'D', @ReceiptNo, 'Receipt Voucher', N'سند قبض', @VoucherType, @PaymentMethod,
        l.CheckNo, l.CheckDate, l.BankNo, l.BankBranch, l.AccountNo, l.BankAccount,
        CASE WHEN l.BankAccount IS NULL THEN (SELECT TOP 1 MajorAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL)
             ELSE (SELECT tblAccount FROM BasicDefinitionObject WHERE Oid = l.BankAccount) END,
        CASE WHEN l.BankAccount IS NULL THEN (SELECT TOP 1 SubAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL)
             ELSE l.BankAccount END,
        (SELECT TOP 1 FundAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        LEFT JOIN RMISReceipVoucherD l ON l.Oid = @Line
    WHERE c.Oid = @Customer
END
