CREATE OR ALTER PROCEDURE InsertPrePayedInvoice
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @Invoice uniqueidentifier,
    @InvoiceStatus int,
    @InvoiceDate datetime,
    @CareBillNo bigint,
    @LineNo bigint,
    @PaymentMethod uniqueidentifier,
    @ReceiptNo bigint,
    @Agreement uniqueidentifier,
    @Creator uniqueidentifier
AS
BEGIN
    -- An invoice imported from the prepaid system (@CareBillNo) was paid at that system's cashier
    -- (@Creator) when it was issued. Accepted, it takes its number among the invoices (a pending
    -- one has a negative number) and the accepted status, and its line @LineNo of the local amount
    -- @Amount becomes the customer's debt as an accepted line does (RMISAcceptBill1), in the
    -- cashier's name, at once settled (@InvoiceStatus) by receipt voucher @ReceiptNo, which
    -- InsertPrePayedRV1 and InsertPrePayedRV2 make of the same payment.
    UPDATE RMISDocHeader SET SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDocHeader WHERE SerialNo > 0) WHERE Oid = @Invoice AND SerialNo < 0
    UPDATE tblRMISRevenueInvoiceH SET tblConfRMISRevenueInvoiceStatus = (SELECT Oid FROM tblConfRMISRevenueInvoiceStatus WHERE SerialNo = 4 AND GCRecord IS NULL),
        TranferStatus = 1, LUDate = GETDATE(), LUUser = @User
    WHERE Oid = @Invoice
    DECLARE @InvoiceNo bigint = (SELECT SerialNo FROM RMISDocHeader WHERE Oid = @Invoice)
    DECLARE @Rate float = (SELECT ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE Oid = @Currency)
    IF @Rate IS NULL OR @Rate = 0 SET @Rate = 1
    DECLARE @SubRevenue uniqueidentifier, @SubSubRevenue uniqueidentifier
    SELECT @SubRevenue = SubRevenue, @SubSubRevenue = SubSubRevenue FROM tblRMISRevenueInvoiceD
    WHERE tblRMISRevenueInvoiceH = @Invoice AND SerialNo = @LineNo AND GCRecord IS NULL
    DECLARE @Entry bigint = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail)
    DECLARE @LineAmount float = @Amount / @Rate
    EXEC RMISAcceptBill1 @User, @Customer, @LineAmount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @Agreement, @Invoice, @Creator
    UPDATE RMISDBDetail SET InvoiceStatus = @InvoiceStatus, PrevPayment = TotalAmount
    WHERE SerialNo = @Entry AND InvoiceOid = @Invoice AND TransactionType = 'D'
END
