CREATE OR ALTER PROCEDURE RMISCustomerBDistributionDbitNote
    @User uniqueidentifier,
    @DebitNote uniqueidentifier,
    @SerialNo bigint
AS
BEGIN
    -- The lines of debit note @DebitNote, raised on a customer that takes over another
    -- customer's balance (a balance distribution or an agreement's new owner), become the
    -- customer's unpaid debts on the revenues' receivable accounts, under entry @SerialNo.
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, NoteOid, TranferStatus, InvoiceStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount, PrevPayment,
        RevenueName, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Account, SubAccount, Fund, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, h.DocDate, GETDATE(), l.Oid, 1, 1,
        c.SerialNo, h.tblRMISCustomer, l.Currency, l.CurrencyRate, l.crAmount, l.LocalcrAmount, l.LocalcrAmount, 0,
        l.CrRevenueName, l.AgreementNo, 'D', h.SerialNo, 'Debit Note', N'إشعار مدين',
        r.DebitAccount, r.SubAccount, r.DebitFund, GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISDebitNoteD l
        JOIN tblRMISDebitNoteH h ON h.Oid = l.tblRMISDebitNoteH
        JOIN tblRMISCustomer c ON c.Oid = h.tblRMISCustomer
        LEFT JOIN tblRMISRevenue r ON r.Oid = l.CrRevenueName
    WHERE h.Oid = @DebitNote AND l.GCRecord IS NULL
END
