CREATE OR ALTER PROCEDURE RMISInsertDebitIntoRMISDB
    @User uniqueidentifier,
    @DebitNo bigint,
    @CheckNo bigint,
    @CheckDate datetime,
    @CheckRef bigint,
    @Amount float,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @Customer uniqueidentifier,
    @DocDate datetime,
    @DebitNote uniqueidentifier
AS
BEGIN
    -- A line of a returned-cheque debit note: the customer owes the cheque's amount again, an
    -- unpaid debt on the revenue's receivable account carrying the cheque, which a receipt
    -- voucher pays by the cheque route (RMISReceiptVoucherSaved2). The note becomes posted.
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, TranferStatus, InvoiceStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount, PrevPayment,
        RevenueName, TransactionType, NoteNo, DocumentName, DocumentName2, CheckNo, CheckDate, checkRef,
        Account, SubAccount, Fund, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail), @DocDate, GETDATE(), 1, 1,
        c.SerialNo, @Customer, @Currency, @CurrencyRate, @Amount, @Amount * @CurrencyRate, @Amount * @CurrencyRate, 0,
        @Revenue, 'D', @DebitNo, 'Debit Note', N'إشعار مدين', @CheckNo, @CheckDate, @CheckRef,
        r.DebitAccount, r.SubAccount, r.DebitFund, GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
    WHERE c.Oid = @Customer
    UPDATE tblRMISDebitNoteH SET tblConfRMISDebitNoteStatus = (SELECT Oid FROM tblConfRMISDebitNoteStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE Oid = @DebitNote
END
