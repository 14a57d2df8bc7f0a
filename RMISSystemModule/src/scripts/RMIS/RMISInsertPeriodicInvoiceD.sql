CREATE OR ALTER PROCEDURE RMISInsertPeriodicInvoiceD
    @Customer uniqueidentifier,
    @Revenue uniqueidentifier,
    @SubRevenue uniqueidentifier,
    @SubSubRevenue uniqueidentifier,
    @Amount float,
    @User uniqueidentifier
AS
BEGIN
    -- The line just inserted for the customer's latest periodic invoice is at once the customer's
    -- debt, posted as an accepted invoice line is (RMISAcceptBill1).
    DECLARE @Invoice uniqueidentifier, @InvoiceNo bigint, @Currency uniqueidentifier, @None uniqueidentifier = NULL
    SELECT TOP 1 @Invoice = h.Oid, @InvoiceNo = d.SerialNo, @Currency = h.Currency
    FROM tblRMISRevenueInvoiceH h JOIN RMISDocHeader d ON d.Oid = h.Oid
    WHERE h.tblRMISCustomer = @Customer ORDER BY d.SerialNo DESC
    EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @None, @Invoice, @User
END
