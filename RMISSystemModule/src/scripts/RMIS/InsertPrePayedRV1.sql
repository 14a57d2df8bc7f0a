CREATE OR ALTER PROCEDURE InsertPrePayedRV1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @ReceiptDate datetime,
    @InvoiceStatus int,
    @Amount float,
    @Revenue uniqueidentifier,
    @Agreement uniqueidentifier,
    @Currency uniqueidentifier,
    @Rate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint,
    @Creator uniqueidentifier
AS
BEGIN
    -- The payment of an accepted prepaid invoice at the prepaid system's cashier (@Creator) is a
    -- receipt voucher of the prepaid charges (type 1) numbered @ReceiptNo, dated as the invoice.
    -- It pays the invoice's debt entry (entry @SerialNo, which InsertPrePayedInvoice made), which
    -- with its invoice takes the status @InvoiceStatus, and credits the customer as a saved
    -- receipt voucher does (RMISReceiptVoucherSaved1). InsertPrePayedRV2 adds its cash line.
    DECLARE @Debt uniqueidentifier, @Invoice uniqueidentifier
    SELECT TOP 1 @Debt = Oid, @Invoice = InvoiceOid FROM RMISDBDetail
    WHERE SerialNo = @SerialNo AND TransactionType = 'D' AND DocumentName = @DocumentName AND CustomerName = @Customer
    DECLARE @Receipt uniqueidentifier = NEWID()
    INSERT INTO RMISReceiptVoucherH (Oid, SerialNo, TempSerialNo, ReceiptNo, ReceiptDate, tblConfRMISReceiptVoucherStatus, Remarks,
        PatientNo, Customer, ReceiptType, LocalTotalDetail, SaveVal, CRUser, CRDate, LUUser, LUDate, PrePayCreateUser, OptimisticLockField)
    SELECT @Receipt, @ReceiptNo, 0, h.CareBillNo, @ReceiptDate, (SELECT Oid FROM tblConfRMISReceiptVoucherStatus WHERE SerialNo = 0 AND GCRecord IS NULL),
        N'إيصال دفع مسبق', c.SerialNo, @Customer, 1, @Amount * @Rate, 1, @User, GETDATE(), @User, GETDATE(), @Creator, 0
    FROM tblRMISCustomer c LEFT JOIN tblRMISRevenueInvoiceH h ON h.Oid = @Invoice
    WHERE c.Oid = @Customer
    INSERT INTO RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid, RMISReceiptVoucherHs, RMISDBDetails, OptimisticLockField)
    VALUES (NEWID(), @Receipt, @Debt, 0)
    UPDATE RMISDBDetail SET InvoiceStatus = @InvoiceStatus, PrevPayment = TotalAmount, LUDate = GETDATE(), LUUser = @User WHERE Oid = @Debt
    UPDATE tblRMISRevenueInvoiceH SET EnumProperty = @InvoiceStatus, LUDate = GETDATE(), LUUser = @User WHERE Oid = @Invoice
    EXEC RMISReceiptVoucherSaved1 @Creator, @Customer, @Amount, @Revenue, @Debt, @Currency, @Rate, @NoteNo, @DocumentName, @ReceiptNo, @SerialNo, 1
END
