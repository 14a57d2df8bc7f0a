CREATE OR ALTER PROCEDURE RMISDebitNoteSaved4
    @User uniqueidentifier,
    @DebitNo bigint,
    @Customer uniqueidentifier,
    @TotalAmount float
AS
BEGIN
    -- The other side of a saved debit note: what was received and is now reversed leaves the
    -- cash account of the user (UserAccount), for the note's total, under the note's entry number.
    DECLARE @SerialNo bigint = (SELECT MAX(SerialNo) FROM RMISDBDetail WHERE DocumentName = 'Debit Note' AND NoteNo = @DebitNo AND CustomerName = @Customer AND TranferStatus = 1)
    IF @SerialNo IS NULL
        SET @SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        TransactionType, NoteNo, DocumentName, DocumentName2, Account, SubAccount, Fund,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), 1,
        c.SerialNo, @Customer,
        (SELECT TOP 1 Oid FROM tblCurrency WHERE RMISDefaultCurrency = 1), 1, @TotalAmount, @TotalAmount, @TotalAmount,
        'C', @DebitNo, 'Debit Note', N'إشعار مدين',
        (SELECT TOP 1 MajorAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL),
        (SELECT TOP 1 SubAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL),
        (SELECT TOP 1 FundAccount FROM UserAccount WHERE UserName = @User AND GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
    WHERE c.Oid = @Customer
END
