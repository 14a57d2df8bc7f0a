CREATE OR ALTER PROCEDURE RMISCreditNoteSaved2
    @User uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @CreditNo bigint,
    @Account uniqueidentifier,
    @Customer uniqueidentifier
AS
BEGIN
    -- An account line of a saved credit note: the account (and the line's fund) is debited with
    -- the line's amount, under the entry number of the note's credits.
    DECLARE @SerialNo bigint = (SELECT MAX(SerialNo) FROM RMISDBDetail WHERE DocumentName = 'Credit Note' AND NoteNo = @CreditNo AND CustomerName = @Customer AND TranferStatus = 1)
    IF @SerialNo IS NULL
        SET @SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    INSERT INTO RMISDBDetail (Oid, SerialNo, CreditSerialNo, NoteDate, TransactionDate, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        TransactionType, NoteNo, DocumentName, DocumentName2, Account, Fund,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, @SerialNo, GETDATE(), GETDATE(), 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate,
        'D', @CreditNo, 'Credit Note', N'إشعار دائن', @Account,
        (SELECT TOP 1 l.Fund FROM tblRMISCreditNoteD l JOIN tblRMISCreditNoteH h ON h.Oid = l.tblRMISCreditNoteH
         WHERE h.SerialNo = @CreditNo AND l.Account = @Account AND l.GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
    WHERE c.Oid = @Customer
END
