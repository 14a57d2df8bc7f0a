CREATE OR ALTER PROCEDURE BillingTransferBillsToRMIS
    @ServiceType uniqueidentifier,
    @Cycle uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The cycle's bills neither transferred nor cancelled (BILL_STATUS not 2 or 3) become the revenue system's accepted
    -- collection invoices: one invoice for each bill, a line for each bill line with the
    -- agreement's revenue, and the customer's debt of the bill's total (RMISDBDetail 'D',
    -- 'Revenue Invoice', on the revenue's receivable account), which receipt vouchers then
    -- settle. Its ledger side is Billing's own transfer to the fund, so the debt is made
    -- transferred (TranferStatus 2) and the revenue system's transfer leaves it. The bills and
    -- the cycle are marked transferred.
    DECLARE @Bill uniqueidentifier, @Invoice uniqueidentifier, @Serial bigint, @DebtSerial bigint, @InvoiceType int,
        @Currency uniqueidentifier, @Rate float, @Status uniqueidentifier

    SELECT @InvoiceType = OID FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH'
    IF @InvoiceType IS NULL
    BEGIN
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('RMISSystem.Module.tblRMISRevenueInvoiceH', 'RMISSystem.Module')
        SELECT @InvoiceType = OID FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH'
    END
    SELECT TOP 1 @Currency = Oid, @Rate = RMISCurrencyRate FROM tblCurrency WHERE RMISDefaultCurrency = 1
    SELECT TOP 1 @Status = Oid FROM tblConfRMISRevenueInvoiceStatus WHERE SerialNo = 4 AND GCRecord IS NULL
    SET @Rate = ISNULL(@Rate, 1)

    SET @Bill = NULL
    SELECT TOP 1 @Bill = Oid FROM BIS_BILL_HEADER
    WHERE CYCLE_NO = @Cycle AND SERVICE_TYPE = @ServiceType AND ISNULL(BILL_STATUS, 0) NOT IN (2, 3) AND GCRecord IS NULL ORDER BY BILL_NO
    WHILE @Bill IS NOT NULL
    BEGIN
        SET @Invoice = NEWID()
        SELECT @Serial = ISNULL(MAX(h.SerialNo), 0) + 1 FROM RMISDocHeader h INNER JOIN tblRMISRevenueInvoiceH i ON i.Oid = h.Oid
        SELECT @DebtSerial = ISNULL(MAX(SerialNo), 0) + 1 FROM RMISDBDetail

        INSERT INTO RMISDocHeader (Oid, VoucherType, SerialNo, OptimisticLockField, ObjectType)
        VALUES (@Invoice, 2, @Serial, 0, @InvoiceType)
        INSERT INTO tblRMISRevenueInvoiceH (Oid, TotalAmount, SaveVal, InvoiceDate, TriggerProperty, Currency, CurrencyRate, EnumProperty,
            tblRMISCustomer, TranferStatus, RInvoiceType, CRDate, CRUser, LUDate, LUUser, tblConfRMISRevenueInvoiceStatus,
            CustomerTotalAmount, Remarks)
        SELECT @Invoice, b.TOTAL_AMOUNT, 1, GETDATE(), 1, @Currency, @Rate, 1,
            b.CUSTOMERS, 2, 0, GETDATE(), @User, GETDATE(), @User, @Status,
            b.TOTAL_AMOUNT, N'فاتورة ' + CAST(b.BILL_NO AS nvarchar(20)) + N' دورة ' + ISNULL(c.CYCLE_NO, N'')
        FROM BIS_BILL_HEADER b LEFT JOIN BIS_CYCLES c ON c.Oid = b.CYCLE_NO
        WHERE b.Oid = @Bill

        INSERT INTO tblRMISRevenueInvoiceD (Oid, SerialNo, RevenueTotalAmount, CustomerTotalAmount, LocalCrAmount, tblRMISCustomer,
            RevenueName, AGREEMENTNO, CurrencyRate, Currency, RevenueStatus, tblRMISRevenueInvoiceH, SubRevenue, SubSubRevenue,
            SERVICE_TYPE, TranferStatus, BillNo, Account, Fund, FundSource, Activity, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
        SELECT NEWID(), d.DETAIL_SERIAL, d.TOTAL_AMOUNT, d.TOTAL_AMOUNT, d.TOTAL_AMOUNT * @Rate, b.CUSTOMERS,
            a.REVENUE, b.AGREEMENT_NO, @Rate, @Currency, 1, @Invoice, a.SUB_REVENUE, a.SUB_SUB_REVENUE,
            @ServiceType, 2, b.BILL_NO, d.tblAccount, d.tblFund, d.tblFundSource, d.tblActivity, GETDATE(), @User, GETDATE(), @User, 0
        FROM BIS_BILL_DETAIL d
        INNER JOIN BIS_BILL_HEADER b ON b.Oid = d.BIS_BILL_HEADER
        LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = b.AGREEMENT_NO
        WHERE d.BIS_BILL_HEADER = @Bill AND d.GCRecord IS NULL AND ISNULL(d.BILL_STATUS, 1) <> 3

        INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, TranferStatus, InvoiceStatus, InvoiceOid, customerNo, CustomerName,
            tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, RevenueName, SubRevenue, SubSubRevenue, PrevPayment, AmountToPaid,
            TransactionType, NoteNo, DocumentName, DocumentName2, AgreementNo, Invoice_Type, Account, Fund, Remarks, CRDate, CRUser,
            LUDate, LUUser, OptimisticLockField)
        SELECT NEWID(), @DebtSerial, GETDATE(), GETDATE(), 2, 1, @Invoice, cu.SerialNo, b.CUSTOMERS,
            @Currency, @Rate, b.TOTAL_AMOUNT, b.TOTAL_AMOUNT * @Rate, a.REVENUE, a.SUB_REVENUE, a.SUB_SUB_REVENUE, 0, b.TOTAL_AMOUNT,
            'D', @Serial, 'Revenue Invoice', N'فاتورة إيرادات', b.AGREEMENT_NO, 0, r.DebitAccount, r.DebitFund,
            N'فاتورة ' + CAST(b.BILL_NO AS nvarchar(20)), GETDATE(), @User, GETDATE(), @User, 0
        FROM BIS_BILL_HEADER b
        LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = b.AGREEMENT_NO
        LEFT JOIN tblRMISRevenue r ON r.Oid = a.REVENUE
        LEFT JOIN tblRMISCustomer cu ON cu.Oid = b.CUSTOMERS
        WHERE b.Oid = @Bill

        UPDATE BIS_BILL_DETAIL SET BILL_STATUS = 2, LUDate = GETDATE(), LUUser = @User
        WHERE BIS_BILL_HEADER = @Bill AND ISNULL(BILL_STATUS, 1) <> 3
        UPDATE BIS_BILL_HEADER SET BILL_STATUS = 2, LUDate = GETDATE(), LUUser = @User WHERE Oid = @Bill

        SET @Bill = NULL
        SELECT TOP 1 @Bill = Oid FROM BIS_BILL_HEADER
        WHERE CYCLE_NO = @Cycle AND SERVICE_TYPE = @ServiceType AND ISNULL(BILL_STATUS, 0) NOT IN (2, 3) AND GCRecord IS NULL ORDER BY BILL_NO
    END

    UPDATE BIS_CYCLES SET TRANSFERVal = 't', TRANSFERVal_STR = N'مرحل', LUDate = GETDATE(), LUUser = @User WHERE Oid = @Cycle
END
