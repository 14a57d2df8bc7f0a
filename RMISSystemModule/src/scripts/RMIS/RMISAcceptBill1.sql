CREATE OR ALTER PROCEDURE RMISAcceptBill1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @InvoiceNo bigint,
    @Currency uniqueidentifier,
    @SubRevenue uniqueidentifier,
    @SubSubRevenue uniqueidentifier,
    @Agreement uniqueidentifier,
    @Invoice uniqueidentifier,
    @Creator uniqueidentifier
AS
BEGIN
    -- An accepted line of revenue invoice @InvoiceNo becomes the customer's debt: an unpaid entry
    -- debited to the revenue's receivable account and its revenue credited to the revenue's
    -- account, both under a new entry number and belonging to the invoice's creator, who
    -- transfers them to the ledger.
    DECLARE @SerialNo bigint = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    DECLARE @Rate float = (SELECT ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE Oid = @Currency)
    IF @Rate IS NULL SET @Rate = 1
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, InvoiceOid, TranferStatus, InvoiceStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount, PrevPayment,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, SubAccount, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, h.InvoiceDate, GETDATE(), @Invoice, 1, 1,
        c.SerialNo, @Customer, @Currency, @Rate, @Amount, @Amount * @Rate, @Amount * @Rate, 0,
        @Revenue, @SubRevenue, @SubSubRevenue, @Agreement, 'D', @InvoiceNo, 'Revenue Invoice', N'فاتورة إيرادات',
        ISNULL(h.RInvoiceType, 0), r.DebitAccount, r.SubAccount, r.DebitFund, NULL, NULL,
        GETDATE(), @Creator, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN tblRMISRevenueInvoiceH h ON h.Oid = @Invoice
    WHERE c.Oid = @Customer
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, InvoiceOid, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        RevenueName, SubRevenue, SubSubRevenue, AgreementNo, TransactionType, NoteNo, DocumentName, DocumentName2,
        Invoice_Type, Account, Fund, FundSource, Activity,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, h.InvoiceDate, GETDATE(), @Invoice, 1,
        c.SerialNo, @Customer, @Currency, @Rate, @Amount, @Amount * @Rate, @Amount * @Rate,
        @Revenue, @SubRevenue, @SubSubRevenue, @Agreement, 'C', @InvoiceNo, 'Revenue Invoice', N'فاتورة إيرادات',
        ISNULL(h.RInvoiceType, 0), r.tblAccount, r.Fund, r.FundSource, r.Activity,
        GETDATE(), @Creator, GETDATE(), @User, 0
    FROM tblRMISCustomer c
        JOIN tblRMISRevenue r ON r.Oid = @Revenue
        LEFT JOIN tblRMISRevenueInvoiceH h ON h.Oid = @Invoice
    WHERE c.Oid = @Customer
END
