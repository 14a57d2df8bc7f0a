CREATE OR ALTER PROCEDURE RMISChangeCounterReadingNote
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @TotalAmount float,
    @Revenue uniqueidentifier,
    @NoteSerial bigint,
    @Agreement uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- A saved change-reading note puts the difference of its bill's charge on the customer's
    -- account in the revenue system: a new debit note of the meter-reading kind (DebitNoteType 4)
    -- with one line on the agreement's revenue, and its entries (RMISDBDetail, 'Debit Note'): the
    -- debt it adds on the revenue's receivable account ('D') and the revenue it adds ('C'), which
    -- the revenue system's transfer of the note takes to the ledger. A note that changes nothing
    -- adds nothing.
    IF ISNULL(@TotalAmount, 0) = 0
        RETURN

    DECLARE @Note uniqueidentifier, @Serial bigint, @DebtSerial bigint, @Currency uniqueidentifier, @Rate float, @Remarks nvarchar(100)
    SET @Note = NEWID()
    SET @Remarks = N'طلب تعديل قراءة عداد رقم ' + CAST(@NoteSerial AS nvarchar(20))
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) + 1 FROM tblRMISDebitNoteH
    SELECT @DebtSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail
    SELECT TOP 1 @Currency = Oid, @Rate = RMISCurrencyRate FROM tblCurrency WHERE RMISDefaultCurrency = 1
    SET @Rate = ISNULL(@Rate, 1)

    INSERT INTO tblRMISDebitNoteH (Oid, SaveVal, SerialNo, InvoiceStatus, Remarks, DocDate, IsPrinted, CRDate, CRUser, LUDate, LUUser,
        TotalAmount, tblRMISCustomer, tblConfRMISDebitNoteStatus, CurrencyRate, DebitNoteType, OptimisticLockField)
    VALUES (@Note, 1, @Serial, 1, @Remarks, GETDATE(), 0, GETDATE(), @User, GETDATE(), @User,
        @TotalAmount, @Customer, (SELECT TOP 1 Oid FROM tblConfRMISDebitNoteStatus WHERE SerialNo = 0 AND GCRecord IS NULL), @Rate, 4, 0)

    INSERT INTO tblRMISDebitNoteD (Oid, SerialNo, Descripton, CRDate, CRUser, LUDate, LUUser, CurrencyRate, crAmount, LocalcrAmount,
        CrRevenueName, tblRMISDebitNoteH, Currency, AgreementNo, NoteNo, DocumentName, OptimisticLockField)
    VALUES (NEWID(), 1, @Remarks, GETDATE(), @User, GETDATE(), @User, @Rate, @TotalAmount, @TotalAmount * @Rate,
        @Revenue, @Note, @Currency, @Agreement, @NoteSerial, 'Change Reading Note', 0)

    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, TranferStatus, InvoiceStatus, customerNo, CustomerName,
        tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, RevenueName, SubRevenue, SubSubRevenue, PrevPayment, AmountToPaid,
        TransactionType, NoteNo, DocumentName, DocumentName2, AgreementNo, Account, SubAccount, Fund, FundSource, Activity, Remarks,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @DebtSerial, GETDATE(), GETDATE(), 1, CASE WHEN t.TransactionType = 'D' THEN 1 END, c.SerialNo, @Customer,
        @Currency, @Rate, @TotalAmount, @TotalAmount * @Rate, @Revenue, a.SUB_REVENUE, a.SUB_SUB_REVENUE, 0, @TotalAmount,
        t.TransactionType, @Serial, 'Debit Note', N'إشعار مدين', @Agreement,
        CASE WHEN t.TransactionType = 'D' THEN r.DebitAccount ELSE r.tblAccount END, r.SubAccount,
        CASE WHEN t.TransactionType = 'D' THEN r.DebitFund ELSE r.Fund END, r.FundSource, r.Activity, @Remarks,
        GETDATE(), @User, GETDATE(), @User, 0
    FROM (SELECT 'D' AS TransactionType UNION ALL SELECT 'C') t
    CROSS JOIN tblRMISCustomer c
    LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = @Agreement
    LEFT JOIN tblRMISRevenue r ON r.Oid = @Revenue
    WHERE c.Oid = @Customer
END
