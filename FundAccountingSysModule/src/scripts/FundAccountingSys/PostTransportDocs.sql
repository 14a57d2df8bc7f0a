CREATE OR ALTER PROCEDURE PostTransportDocs
    @Date DATETIME
AS
BEGIN
    -- Create Sales Invoices from transport vouchers (PostTransportDocsToSalesInvoice): the
    -- vouchers dated up to @Date that have no live sales invoice (none yet, or its invoice reversed:
    -- status 4) and are not cancelled give one draft sales invoice per municipality, owed on the
    -- municipality's account, a credit line per voucher on TransportVoucherSettings'
    -- SalesInvoiceAccount / SalesInvoiceAccountRef; each voucher is then posted (SalesInvoicePosted,
    -- status 1, a positive number). The result is the number of invoices made (0: none).
    SET NOCOUNT ON
    DECLARE @Municipality UNIQUEIDENTIFIER, @Voucher UNIQUEIDENTIFIER, @Serial BIGINT, @User UNIQUEIDENTIFIER, @Count INT, @Line INT, @Until DATETIME
    DECLARE @Oid UNIQUEIDENTIFIER, @InvSerial BIGINT, @Status UNIQUEIDENTIFIER, @Posted UNIQUEIDENTIFIER, @Currency UNIQUEIDENTIFIER, @Rate FLOAT, @Now DATETIME, @Amount FLOAT
    SET @Now = GETDATE()
    SET @Count = 0
    SET @Until = DATEADD(DAY, 1, CAST(CAST(@Date AS DATE) AS DATETIME))
    SELECT @Status = Oid FROM tblConfSalesInvoiceStatus WHERE SerialNo = 0 AND GCRecord IS NULL
    SELECT @Posted = Oid FROM TransportVoucherConfStatus WHERE SerialNo = 1 AND GCRecord IS NULL
    SELECT @Currency = c.Oid, @Rate = c.CurrencyRate FROM tblCurrency c JOIN BasicDefinitionObject b ON b.Oid = c.Oid WHERE c.isDefault = 1 AND b.GCRecord IS NULL

    WHILE 1 = 1
    BEGIN
        -- the next municipality with a voucher to invoice
        SET @Municipality = NULL
        SELECT TOP 1 @Municipality = h.Municipality
        FROM TransportVoucherH h JOIN tblNoteHeader n ON n.Oid = h.Oid
        LEFT JOIN TransportVoucherConfStatus st ON st.Oid = h.TransportVoucherConfStatus
        LEFT JOIN tblSalesInvoiceH i ON i.Oid = h.SalesInvoice LEFT JOIN tblConfSalesInvoiceStatus si ON si.Oid = i.tblConfSalesInvoiceStatus
        WHERE n.GCRecord IS NULL AND ISNULL(st.Cancel, 0) = 0 AND (ISNULL(h.SalesInvoicePosted, 0) = 0 OR si.SerialNo = 4) AND h.DocDate < @Until AND h.Municipality IS NOT NULL
        ORDER BY h.Municipality
        IF @Municipality IS NULL BREAK

        SELECT @InvSerial = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblSalesInvoiceH
        IF @InvSerial >= 0 SET @InvSerial = -1
        SET @Oid = NEWID()
        INSERT INTO tblSalesInvoiceH (Oid, SerialNo, PreviousSerialNo, SaleDate, FinancialOperationDate, tblCurrency, CurrencyRate, tblAccount, tblSupplier, SupplierName, tblFund, Description,
            tblConfSalesInvoiceStatus, CRUser, CRDate, LUUser, LUDate, FirstSaveFlag, IsPrinted, UnderInvert, WaitingInvert, OptimisticLockField)
        SELECT @Oid, @InvSerial, @InvSerial, @Date, DATEADD(SECOND, 86399, CAST(CAST(@Date AS DATE) AS DATETIME)), @Currency, @Rate, b.tblAccount, @Municipality, b.NativeName, s.tblFund, 'TransportVouchers',
            @Status, NULL, @Now, NULL, @Now, 1, 0, 0, 0, 0
        FROM BasicDefinitionObject b JOIN tblSupplier s ON s.Oid = b.Oid WHERE b.Oid = @Municipality

        SET @Line = 0
        WHILE 1 = 1
        BEGIN
            SET @Voucher = NULL
            SELECT TOP 1 @Voucher = h.Oid, @Serial = h.SerialNo, @User = h.LUUser
            FROM TransportVoucherH h JOIN tblNoteHeader n ON n.Oid = h.Oid
            LEFT JOIN TransportVoucherConfStatus st ON st.Oid = h.TransportVoucherConfStatus
            LEFT JOIN tblSalesInvoiceH i ON i.Oid = h.SalesInvoice LEFT JOIN tblConfSalesInvoiceStatus si ON si.Oid = i.tblConfSalesInvoiceStatus
            WHERE n.GCRecord IS NULL AND ISNULL(st.Cancel, 0) = 0 AND (ISNULL(h.SalesInvoicePosted, 0) = 0 OR si.SerialNo = 4) AND h.DocDate < @Until AND h.Municipality = @Municipality
            ORDER BY h.SerialNo
            IF @Voucher IS NULL BREAK
            SET @Line = @Line + 1
            SELECT @Amount = ISNULL(SUM(Amount), 0) FROM TransportVoucherD WHERE TransportVoucherH = @Voucher AND GCRecord IS NULL
            INSERT INTO tblSalesInvoiceD (Oid, tblSalesInvoiceH, SerialNo, tblAccount, tblAccountRef, tblFund, CrAmount, LocalCrAmount, LineDescription, CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
            SELECT NEWID(), @Oid, @Line, s.SalesInvoiceAccount, s.SalesInvoiceAccountRef, m.tblFund, @Amount, @Amount * @Rate, 'TransportVoucher ' + CAST(@Serial AS NVARCHAR(20)), @User, @Now, @User, @Now, 0
            FROM TransportVoucherSettings s LEFT JOIN tblSupplier m ON m.Oid = @Municipality WHERE s.GCRecord IS NULL
            UPDATE TransportVoucherH SET SalesInvoice = @Oid, SalesInvoicePosted = 1, TransportVoucherConfStatus = @Posted WHERE Oid = @Voucher
            IF @Serial < 0
                UPDATE TransportVoucherH SET PreviousSerialNo = SerialNo, SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM TransportVoucherH WHERE SerialNo > 0) WHERE Oid = @Voucher
        END
        UPDATE tblSalesInvoiceH SET CRUser = @User, LUUser = @User,
            InvoiceAmount = (SELECT SUM(CrAmount) FROM tblSalesInvoiceD WHERE tblSalesInvoiceH = @Oid),
            LocalInvoiceAmount = (SELECT SUM(LocalCrAmount) FROM tblSalesInvoiceD WHERE tblSalesInvoiceH = @Oid),
            TotalAmount = (SELECT SUM(CrAmount) FROM tblSalesInvoiceD WHERE tblSalesInvoiceH = @Oid),
            TotalLocalAmount = (SELECT SUM(LocalCrAmount) FROM tblSalesInvoiceD WHERE tblSalesInvoiceH = @Oid)
        WHERE Oid = @Oid
        SET @Count = @Count + 1
    END
    SELECT @Count
END
