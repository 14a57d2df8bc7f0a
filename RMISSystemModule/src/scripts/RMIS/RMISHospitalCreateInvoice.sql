CREATE OR ALTER PROCEDURE RMISHospitalCreateInvoice
    @Revenue uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @CRUser uniqueidentifier,
    @Customer uniqueidentifier,
    @InvoiceNo bigint,
    @Invoice uniqueidentifier,
    @Remarks nvarchar(100),
    @Line uniqueidentifier
AS
BEGIN
    -- A line of a saved hospital invoice (patients, students, donors) is at once the customer's
    -- debt, posted as an accepted invoice line is (RMISAcceptBill1), for the invoice's creator.
    DECLARE @SubRevenue uniqueidentifier, @SubSubRevenue uniqueidentifier, @Agreement uniqueidentifier
    SELECT @SubRevenue = SubRevenue, @SubSubRevenue = SubSubRevenue, @Agreement = AGREEMENTNO FROM tblRMISRevenueInvoiceD WHERE Oid = @Line
    EXEC RMISAcceptBill1 @CRUser, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @Agreement, @Invoice, @CRUser
END
