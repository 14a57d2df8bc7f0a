CREATE OR ALTER PROCEDURE RMISCreatePeriodicBillsAllAreas
    @Revenue uniqueidentifier,
    @AllAreas bit,
    @User uniqueidentifier,
    @Area nvarchar(100) = NULL,
    @BySubRevenue bit = 0
AS
BEGIN
    -- The periodic bills of revenue @Revenue: every active agreement of the revenue (of area
    -- @Area when one is given) gets a revenue invoice of one line, at the revenue's service price
    -- (at its sub-revenue's price when @BySubRevenue), in status 1 (periodic), and the invoice is
    -- at once its customer's debt (RMISAcceptBill1 posts it). The one-area and sub-revenue
    -- procedures call this one.
    DECLARE @Currency uniqueidentifier = (SELECT TOP 1 Oid FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    DECLARE @Rate float = (SELECT TOP 1 ISNULL(RMISCurrencyRate, 1) FROM tblCurrency WHERE RMISDefaultCurrency = 1)
    IF @Rate IS NULL SET @Rate = 1
    DECLARE @Base bigint = (SELECT ISNULL(MAX(SerialNo), 0) FROM RMISDocHeader)
    IF NOT EXISTS (SELECT 1 FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('RMISSystem.Module.tblRMISRevenueInvoiceH', 'RMISSystem.Module')
    CREATE TABLE #bills (Invoice uniqueidentifier, Line uniqueidentifier, Agreement uniqueidentifier, Customer uniqueidentifier,
        SubRevenue uniqueidentifier, SubSubRevenue uniqueidentifier, Amount float, InvoiceNo bigint)
    INSERT INTO #bills (Invoice, Line, Agreement, Customer, SubRevenue, SubSubRevenue, Amount, InvoiceNo)
    SELECT NEWID(), NEWID(), a.Oid, a.RMIS_CUSTOMER, a.SUB_REVENUE, a.SUB_SUB_REVENUE,
        CASE WHEN @BySubRevenue = 1 THEN ISNULL(ss.ServicePrice, ISNULL(s.ServicePrice, 0)) ELSE ISNULL(r.ServicePrice, 0) END,
        ROW_NUMBER() OVER (ORDER BY a.SerialNo)
    FROM RMIS_AGREEMENTS a
        JOIN tblRMISRevenue r ON r.Oid = a.REVENUE
        LEFT JOIN RMISRevenueSub s ON s.Oid = a.SUB_REVENUE
        LEFT JOIN RMISRevenueSubSub ss ON ss.Oid = a.SUB_SUB_REVENUE
    WHERE a.REVENUE = @Revenue AND a.AGREEMENT_STATUS = 1 AND a.GCRecord IS NULL AND a.RMIS_CUSTOMER IS NOT NULL
        AND (@Area IS NULL OR a.AREA_NAM = @Area)
    UPDATE #bills SET InvoiceNo = InvoiceNo + @Base
    INSERT INTO RMISDocHeader (Oid, VoucherType, SerialNo, TempSerialNo, OptimisticLockField, ObjectType)
    SELECT Invoice, 2, InvoiceNo, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
    FROM #bills
    INSERT INTO tblRMISRevenueInvoiceH (Oid, TotalAmount, SaveVal, InvoiceDate, TriggerProperty, Currency, CurrencyRate,
        EnumProperty, tblRMISCustomer, TranferStatus, RInvoiceType, tblConfRMISRevenueInvoiceStatus, RTSerialNo, Remarks,
        CRDate, CRUser, LUDate, LUUser)
    SELECT Invoice, Amount, 1, GETDATE(), 1, @Currency, @Rate, 1, Customer, 1, 0,
        (SELECT Oid FROM tblConfRMISRevenueInvoiceStatus WHERE SerialNo = 1 AND GCRecord IS NULL), 0, N'فاتورة دورية',
        GETDATE(), @User, GETDATE(), @User
    FROM #bills
    INSERT INTO tblRMISRevenueInvoiceD (Oid, SerialNo, RevenueTotalAmount, LocalCrAmount, tblRMISCustomer, RevenueName,
        AGREEMENTNO, CurrencyRate, Currency, RevenueStatus, tblRMISRevenueInvoiceH, SubRevenue, SubSubRevenue,
        TranferStatus, Revenue_Status, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT b.Line, 1, b.Amount, b.Amount * @Rate, b.Customer, @Revenue, b.Agreement, @Rate, @Currency, 1, b.Invoice,
        b.SubRevenue, b.SubSubRevenue, 1, r.Revenue_Status, GETDATE(), @User, GETDATE(), @User, 0
    FROM #bills b JOIN tblRMISRevenue r ON r.Oid = @Revenue
    DECLARE @Invoice uniqueidentifier, @Customer uniqueidentifier, @Agreement uniqueidentifier,
        @SubRevenue uniqueidentifier, @SubSubRevenue uniqueidentifier, @Amount float, @InvoiceNo bigint
    WHILE EXISTS (SELECT 1 FROM #bills)
    BEGIN
        SELECT TOP 1 @Invoice = Invoice, @Customer = Customer, @Agreement = Agreement, @SubRevenue = SubRevenue,
            @SubSubRevenue = SubSubRevenue, @Amount = Amount, @InvoiceNo = InvoiceNo
        FROM #bills ORDER BY InvoiceNo
        EXEC RMISAcceptBill1 @User, @Customer, @Amount, @Revenue, @InvoiceNo, @Currency, @SubRevenue, @SubSubRevenue, @Agreement, @Invoice, @User
        DELETE FROM #bills WHERE Invoice = @Invoice
    END
    DROP TABLE #bills
END
