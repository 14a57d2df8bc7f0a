CREATE OR ALTER PROCEDURE RMISHospitalInPInvoiceIntoRMISDBDetail
    @User uniqueidentifier,
    @InvoiceNo bigint,
    @Invoice uniqueidentifier,
    @Difference float
AS
BEGIN
    -- An in-patient bill imported from the care system is an accepted invoice of the patient or of
    -- the payor: each line becomes the customer's debt as an accepted line does (RMISAcceptBill1),
    -- for the customer's share of the line (CalculatedTotalAmount), in the name of the care
    -- system's user @User; the customer's share of the difference between the bill's total and
    -- the sum of its lines (@Difference) goes with the first line.
    DECLARE @Line uniqueidentifier, @Customer uniqueidentifier, @Amount float, @Revenue uniqueidentifier,
        @Currency uniqueidentifier, @SubRevenue uniqueidentifier, @SubSubRevenue uniqueidentifier,
        @Agreement uniqueidentifier, @LineNo bigint = -1
    WHILE 1 = 1
    BEGIN
        SET @Line = NULL
        SELECT TOP 1 @Line = Oid, @LineNo = SerialNo, @Customer = tblRMISCustomer, @Amount = ISNULL(CalculatedTotalAmount, 0),
            @Revenue = RevenueName, @Currency = Currency, @SubRevenue = SubRevenue, @SubSubRevenue = SubSubRevenue, @Agreement = AGREEMENTNO
        FROM tblRMISRevenueInvoiceD
        WHERE tblRMISRevenueInvoiceH = @Invoice AND GCRecord IS NULL AND SerialNo > @LineNo
        ORDER BY SerialNo
        IF @Line IS NULL BREAK
        SET @Amount = @Amount + @Difference
        SET @Difference = 0
        EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @Agreement, @Invoice, @User
    END
END
