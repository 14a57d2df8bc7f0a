CREATE OR ALTER PROCEDURE RMISAcceptBill3
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @InvoiceNo bigint,
    @Currency uniqueidentifier,
    @Invoice uniqueidentifier,
    @Creator uniqueidentifier
AS
BEGIN
    -- An accepted invoice line of a revenue with no sub-revenues and no agreement.
    DECLARE @None uniqueidentifier = NULL
    EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @None, @None, @None, @Invoice, @Creator
END
