CREATE OR ALTER PROCEDURE PostTransportDocs_CreateObligationVouchers
    @Mode INT,
    @SerialNo BIGINT,
    @Date DATETIME
AS
BEGIN
    -- Create Obligation Vouchers of transport vouchers (PostTransportDocsToSalesInvoice): mode 0
    -- the voucher numbered @SerialNo, mode 1 every voucher dated up to @Date that has no live
    -- obligation (none yet, or its obligation reversed: status 4) and is not cancelled. Each gets
    -- a draft obligation voucher owed to TransportVoucherSettings.SupplierToObligate, a debit line
    -- per transport line on its landfill's account and sector; the voucher is then posted
    -- (ObligationPosted, status 1, a positive number). The result is the number made; in mode 1
    -- -1 when there was none.
    SET NOCOUNT ON
    DECLARE @Voucher UNIQUEIDENTIFIER, @Serial BIGINT, @User UNIQUEIDENTIFIER, @Car UNIQUEIDENTIFIER, @Supplier UNIQUEIDENTIFIER, @Count INT, @Until DATETIME
    DECLARE @Type INT, @Oid UNIQUEIDENTIFIER, @ObSerial BIGINT, @Status UNIQUEIDENTIFIER, @Posted UNIQUEIDENTIFIER, @Currency UNIQUEIDENTIFIER, @Rate FLOAT, @Now DATETIME, @Total FLOAT
    SET @Now = GETDATE()
    SET @Count = 0
    SET @Until = DATEADD(DAY, 1, CAST(CAST(@Date AS DATE) AS DATETIME))
    SELECT TOP 1 @Supplier = SupplierToObligate FROM TransportVoucherSettings WHERE GCRecord IS NULL
    SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    IF @Type IS NULL
    BEGIN
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblObligationsH', 'FundAccountingSys.Module')
        SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    END
    SELECT @Status = Oid FROM tblConfObligationStatus WHERE SerialNo = 0 AND GCRecord IS NULL
    SELECT @Posted = Oid FROM TransportVoucherConfStatus WHERE SerialNo = 1 AND GCRecord IS NULL
    SELECT @Currency = c.Oid, @Rate = c.CurrencyRate FROM tblCurrency c JOIN BasicDefinitionObject b ON b.Oid = c.Oid WHERE c.isDefault = 1 AND b.GCRecord IS NULL

    WHILE @Supplier IS NOT NULL
    BEGIN
        SET @Voucher = NULL
        SELECT TOP 1 @Voucher = h.Oid, @Serial = h.SerialNo, @User = h.LUUser, @Car = h.Car
        FROM TransportVoucherH h JOIN tblNoteHeader n ON n.Oid = h.Oid
        LEFT JOIN TransportVoucherConfStatus st ON st.Oid = h.TransportVoucherConfStatus
        LEFT JOIN tblObligationsH o ON o.Oid = h.Obligation LEFT JOIN tblConfObligationStatus os ON os.Oid = o.tblConfObligationStatus
        WHERE n.GCRecord IS NULL AND ISNULL(st.Cancel, 0) = 0 AND (ISNULL(h.ObligationPosted, 0) = 0 OR os.SerialNo = 4)
            AND ((@Mode = 0 AND h.SerialNo = @SerialNo) OR (@Mode = 1 AND h.DocDate < @Until))
        ORDER BY h.SerialNo
        IF @Voucher IS NULL BREAK

        SELECT @ObSerial = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblObligationsH
        IF @ObSerial >= 0 SET @ObSerial = -1
        SELECT @Total = ISNULL(SUM(Amount), 0) FROM TransportVoucherD WHERE TransportVoucherH = @Voucher AND GCRecord IS NULL
        SET @Oid = NEWID()
        INSERT INTO tblNoteHeader (Oid, ObjectType, OptimisticLockField) VALUES (@Oid, @Type, 0)
        INSERT INTO tblObligationsH (Oid, SerialNo, PreviousSerialNo, DocDate, FinancialOperationDate, tblCurrency, CurrencyRate, tblAccount, tblSupplier, SupplierName, tblFund, Description,
            AmountDrTotal, EQUDrTotal, tblConfObligationStatus, CRUser, CRDate, LUUser, LUDate, CreationDate, CreationForm, FirstSaveFlag, IsPrinted, Automatic, UnderInvert, WaitingInvert)
        SELECT @Oid, @ObSerial, @ObSerial, @Now, DATEADD(SECOND, 86399, CAST(CAST(@Now AS DATE) AS DATETIME)), @Currency, @Rate, b.tblAccount, @Supplier, b.NativeName, s.tblFund, 'TransportVoucher ' + CAST(@Serial AS NVARCHAR(20)),
            @Total, @Total * @Rate, @Status, @User, @Now, @User, @Now, @Now, 'TransportVoucher', 1, 0, 0, 0, 0
        FROM BasicDefinitionObject b JOIN tblSupplier s ON s.Oid = b.Oid WHERE b.Oid = @Supplier
        INSERT INTO tblObligationsD (Oid, tblObligationsH, SerialNo, tblAccount, tblFund, tblSector, tblAsset, DrAmount, DrEQUAmount, LineDescription, CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
        SELECT NEWID(), @Oid, d.SerialNo, l.tblAccount, s.tblFund, d.LandFill, @Car, d.Amount, d.Amount * @Rate, CAST(d.ManualVoucherNO AS NVARCHAR(20)), @User, @Now, @User, @Now, 0
        FROM TransportVoucherD d LEFT JOIN BasicDefinitionObject l ON l.Oid = d.LandFill LEFT JOIN tblSupplier s ON s.Oid = @Supplier
        WHERE d.TransportVoucherH = @Voucher AND d.GCRecord IS NULL

        UPDATE TransportVoucherH SET Obligation = @Oid, ObligationPosted = 1, TransportVoucherConfStatus = @Posted WHERE Oid = @Voucher
        IF @Serial < 0
            UPDATE TransportVoucherH SET PreviousSerialNo = SerialNo, SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM TransportVoucherH WHERE SerialNo > 0) WHERE Oid = @Voucher
        SET @Count = @Count + 1
    END
    IF @Mode = 1 AND @Count = 0 SET @Count = -1
    SELECT @Count
END
