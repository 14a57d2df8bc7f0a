CREATE OR ALTER PROCEDURE RMISInsertPeriodicInvoiceD1
    @Customer uniqueidentifier,
    @Revenue uniqueidentifier,
    @SubRevenue uniqueidentifier,
    @Amount float,
    @InvoiceNo bigint,
    @User uniqueidentifier
AS
BEGIN
    -- The line just inserted for periodic invoice @InvoiceNo is at once the customer's debt.
    DECLARE @Invoice uniqueidentifier, @Currency uniqueidentifier, @None uniqueidentifier = NULL
    SELECT TOP 1 @Invoice = h.Oid, @Currency = h.Currency
    FROM tblRMISRevenueInvoiceH h JOIN RMISDocHeader d ON d.Oid = h.Oid
    WHERE d.SerialNo = @InvoiceNo AND h.tblRMISCustomer = @Customer
    EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @None, @None, @Invoice, @User
END
