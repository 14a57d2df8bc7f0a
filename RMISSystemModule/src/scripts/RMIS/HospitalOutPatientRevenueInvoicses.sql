CREATE OR ALTER PROCEDURE HospitalOutPatientRevenueInvoicses
    @Invoice uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    -- A saved out-patient invoice is paid on the spot: its lines become the patient's debts
    -- (RMISAcceptBill1), paid in full, and an emergency receipt voucher (type 5, status 0) is made
    -- for its total with one cash line. Two result sets: the invoice's number, then the voucher's.
    DECLARE @InvoiceNo bigint = (SELECT SerialNo FROM RMISDocHeader WHERE Oid = @Invoice)
    DECLARE @Customer uniqueidentifier = (SELECT tblRMISCustomer FROM tblRMISRevenueInvoiceH WHERE Oid = @Invoice)
    DECLARE @Line uniqueidentifier, @Revenue uniqueidentifier, @Amount float, @Currency uniqueidentifier,
        @SubRevenue uniqueidentifier, @SubSubRevenue uniqueidentifier, @Agreement uniqueidentifier
    CREATE TABLE #lines (Oid uniqueidentifier, RevenueName uniqueidentifier, RevenueTotalAmount float, Currency uniqueidentifier,
        SubRevenue uniqueidentifier, SubSubRevenue uniqueidentifier, AGREEMENTNO uniqueidentifier, SerialNo bigint)
    INSERT INTO #lines (Oid, RevenueName, RevenueTotalAmount, Currency, SubRevenue, SubSubRevenue, AGREEMENTNO, SerialNo)
    SELECT Oid, RevenueName, RevenueTotalAmount, Currency, SubRevenue, SubSubRevenue, AGREEMENTNO, SerialNo
    FROM tblRMISRevenueInvoiceD WHERE tblRMISRevenueInvoiceH = @Invoice AND GCRecord IS NULL
    WHILE EXISTS (SELECT 1 FROM #lines)
    BEGIN
        SELECT TOP 1 @Line = Oid, @Revenue = RevenueName, @Amount = RevenueTotalAmount, @Currency = Currency,
            @SubRevenue = SubRevenue, @SubSubRevenue = SubSubRevenue, @Agreement = AGREEMENTNO
        FROM #lines ORDER BY SerialNo
        EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @Agreement, @Invoice, @User
        DELETE FROM #lines WHERE Oid = @Line
    END
    DROP TABLE #lines
    UPDATE RMISDBDetail SET InvoiceStatus = 3, PrevPayment = TotalAmount, AmountToPaid = TotalAmount, AmountToPaidAfterDiscount = TotalAmount
    WHERE InvoiceOid = @Invoice AND DocumentName = 'Revenue Invoice' AND TransactionType = 'D'
    DECLARE @Total float = (SELECT ISNULL(SUM(LocalTotalAmount), 0) FROM RMISDBDetail WHERE InvoiceOid = @Invoice AND DocumentName = 'Revenue Invoice' AND TransactionType = 'D')
    DECLARE @Voucher uniqueidentifier = NEWID()
    DECLARE @ReceiptNo bigint = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMISReceiptVoucherH)
    DECLARE @Default uniqueidentifier = (SELECT TOP 1 Oid FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    DECLARE @Rate float = (SELECT TOP 1 ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    IF @Rate IS NULL SET @Rate = 1
    INSERT INTO RMISReceiptVoucherH (Oid, SerialNo, IsPrinted, Customer, ReceiptDate, LocalTotalDetail, PatientNo,
        RMISDBSuammation, SaveVal, ReceiptType, RTSerialNo, tblConfRMISReceiptVoucherStatus,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT @Voucher, @ReceiptNo, 0, @Customer, GETDATE(), @Total, c.PatientNo, @Total, 1, 5,
        (SELECT ISNULL(MAX(RTSerialNo), 0) + 1 FROM RMISReceiptVoucherH WHERE ReceiptType = 5),
        (SELECT Oid FROM tblConfRMISReceiptVoucherStatus WHERE SerialNo = 0 AND GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c WHERE c.Oid = @Customer
    INSERT INTO RMISReceipVoucherD (Oid, SerialNo, PaymentMethod, Currency, CurrencyRate, Amount, LocalCrAmount,
        RMISReceiptVoucherH, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    VALUES (NEWID(), 1, (SELECT TOP 1 p.Oid FROM tblPaymentMethod p JOIN BasicDefinitionObject b ON b.Oid = p.Oid WHERE b.SerialNo = 0 AND b.GCRecord IS NULL),
        @Default, @Rate, @Total / @Rate, @Total, @Voucher, GETDATE(), @User, GETDATE(), @User, 0)
    SELECT @InvoiceNo AS InvoiceNo
    SELECT @ReceiptNo AS ReceiptNo
END
