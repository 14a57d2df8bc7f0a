CREATE OR ALTER PROCEDURE RMISHospitalCreateMembersInvoices
    @Revenue uniqueidentifier,
    @TotalAmount float,
    @Currency uniqueidentifier,
    @CRUser uniqueidentifier,
    @Remark nvarchar(100),
    @Bills uniqueidentifier,
    @InvoiceType int = 3
AS
BEGIN
    -- Every member (MemberNo not 0; @InvoiceType 3) - or every student (StudentNo not 0;
    -- @InvoiceType 4, RMISHospitalCreateStudentsInvoices) - gets a periodic invoice (status 1) of
    -- one line of @TotalAmount for revenue @Revenue, numbered among the invoices and among those
    -- of its type, and the invoice is at once the customer's debt (RMISAcceptBill1).
    DECLARE @Rate float = (SELECT ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE Oid = @Currency)
    IF @Rate IS NULL SET @Rate = 1
    DECLARE @Base bigint = (SELECT ISNULL(MAX(SerialNo), 0) FROM RMISDocHeader)
    DECLARE @TypeBase bigint = (SELECT ISNULL(MAX(RTSerialNo), 0) FROM tblRMISRevenueInvoiceH WHERE RInvoiceType = @InvoiceType)
    IF NOT EXISTS (SELECT 1 FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('RMISSystem.Module.tblRMISRevenueInvoiceH', 'RMISSystem.Module')
    CREATE TABLE #bills (Invoice uniqueidentifier, Line uniqueidentifier, Customer uniqueidentifier, InvoiceNo bigint, TypeNo bigint)
    INSERT INTO #bills (Invoice, Line, Customer, InvoiceNo, TypeNo)
    SELECT NEWID(), NEWID(), Oid, ROW_NUMBER() OVER (ORDER BY SerialNo), ROW_NUMBER() OVER (ORDER BY SerialNo)
    FROM tblRMISCustomer
    WHERE GCRecord IS NULL AND ((@InvoiceType = 3 AND MemberNo <> 0) OR (@InvoiceType = 4 AND StudentNo <> 0))
    UPDATE #bills SET InvoiceNo = InvoiceNo + @Base, TypeNo = TypeNo + @TypeBase
    INSERT INTO RMISDocHeader (Oid, VoucherType, SerialNo, TempSerialNo, OptimisticLockField, ObjectType)
    SELECT Invoice, 2, InvoiceNo, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
    FROM #bills
    INSERT INTO tblRMISRevenueInvoiceH (Oid, TotalAmount, SaveVal, InvoiceDate, TriggerProperty, Currency, CurrencyRate,
        EnumProperty, tblRMISCustomer, TranferStatus, RInvoiceType, RTSerialNo, tblConfRMISRevenueInvoiceStatus, Remarks,
        CRDate, CRUser, LUDate, LUUser)
    SELECT Invoice, @TotalAmount, 1, GETDATE(), 1, @Currency, @Rate, 1, Customer, 1, @InvoiceType, TypeNo,
        (SELECT Oid FROM tblConfRMISRevenueInvoiceStatus WHERE SerialNo = 1 AND GCRecord IS NULL), @Remark,
        GETDATE(), @CRUser, GETDATE(), @CRUser
    FROM #bills
    INSERT INTO tblRMISRevenueInvoiceD (Oid, SerialNo, RevenueTotalAmount, LocalCrAmount, tblRMISCustomer, RevenueName,
        CurrencyRate, Currency, RevenueStatus, tblRMISRevenueInvoiceH, TranferStatus, Revenue_Status,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT b.Line, 1, @TotalAmount, @TotalAmount * @Rate, b.Customer, @Revenue, @Rate, @Currency, 1, b.Invoice, 1, r.Revenue_Status,
        GETDATE(), @CRUser, GETDATE(), @CRUser, 0
    FROM #bills b JOIN tblRMISRevenue r ON r.Oid = @Revenue
    DECLARE @Invoice uniqueidentifier, @Customer uniqueidentifier, @InvoiceNo bigint, @None uniqueidentifier = NULL
    WHILE EXISTS (SELECT 1 FROM #bills)
    BEGIN
        SELECT TOP 1 @Invoice = Invoice, @Customer = Customer, @InvoiceNo = InvoiceNo FROM #bills ORDER BY InvoiceNo
        EXEC RMISAcceptBill1 @CRUser, @Customer, @TotalAmount, @Revenue, @InvoiceNo, @Currency, @None, @None, @None, @Invoice, @CRUser
        DELETE FROM #bills WHERE Invoice = @Invoice
    END
    DROP TABLE #bills
END
