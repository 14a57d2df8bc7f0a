CREATE OR ALTER PROCEDURE RMISAcceptBill2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @InvoiceNo bigint,
    @Currency uniqueidentifier,
    @Agreement uniqueidentifier,
    @Invoice uniqueidentifier,
    @Creator uniqueidentifier
AS
BEGIN
    -- An accepted invoice line of a revenue with no sub-revenues, under an agreement.
    DECLARE @None uniqueidentifier = NULL
    EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @None, @None, @Agreement, @Invoice, @Creator
END
