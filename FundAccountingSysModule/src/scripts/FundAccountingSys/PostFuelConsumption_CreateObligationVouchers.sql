CREATE OR ALTER PROCEDURE PostFuelConsumption_CreateObligationVouchers
    @Mode INT,
    @SerialNo BIGINT,
    @Date DATETIME
AS
BEGIN
    -- Create Obligation Fule Consumption (PostFuelConsimption, mode 0: the fuel consumption
    -- voucher numbered @SerialNo): one draft obligation voucher per fuel supplier of its lines,
    -- owed on the supplier's account, a debit line per fuel line on its fuel type's account for
    -- the car; the voucher is then posted (status 1, a positive number). The result is the
    -- number of obligation vouchers made (0: none).
    SET NOCOUNT ON
    DECLARE @Fuel UNIQUEIDENTIFIER, @Car UNIQUEIDENTIFIER, @User UNIQUEIDENTIFIER, @Serial BIGINT, @Count INT, @Supplier UNIQUEIDENTIFIER, @Last UNIQUEIDENTIFIER
    DECLARE @Type INT, @Oid UNIQUEIDENTIFIER, @ObSerial BIGINT, @Status UNIQUEIDENTIFIER, @Currency UNIQUEIDENTIFIER, @Rate FLOAT, @Now DATETIME, @Total FLOAT
    SET @Now = GETDATE()
    SET @Count = 0
    SELECT @Fuel = f.Oid, @Car = f.Car, @User = f.LUUser, @Serial = f.SerialNo FROM FuelConsumption f JOIN tblNoteHeader n ON n.Oid = f.Oid WHERE f.SerialNo = @SerialNo AND n.GCRecord IS NULL
    IF @Fuel IS NULL
    BEGIN
        SELECT @Count
        RETURN
    END

    SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    IF @Type IS NULL
    BEGIN
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblObligationsH', 'FundAccountingSys.Module')
        SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    END
    SELECT @Status = Oid FROM tblConfObligationStatus WHERE SerialNo = 0 AND GCRecord IS NULL
    SELECT @Currency = c.Oid, @Rate = c.CurrencyRate FROM tblCurrency c JOIN BasicDefinitionObject b ON b.Oid = c.Oid WHERE c.isDefault = 1 AND b.GCRecord IS NULL

    SET @Last = '00000000-0000-0000-0000-000000000000'
    WHILE 1 = 1
    BEGIN
        SET @Supplier = NULL
        SELECT TOP 1 @Supplier = Supplier FROM FuelConsumptionD WHERE FuelConsumption = @Fuel AND GCRecord IS NULL AND Supplier > @Last ORDER BY Supplier
        IF @Supplier IS NULL BREAK
        SET @Last = @Supplier
        SELECT @ObSerial = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblObligationsH
        IF @ObSerial >= 0 SET @ObSerial = -1
        SELECT @Total = ISNULL(SUM(Amount), 0) FROM FuelConsumptionD WHERE FuelConsumption = @Fuel AND GCRecord IS NULL AND Supplier = @Supplier
        SET @Oid = NEWID()
        INSERT INTO tblNoteHeader (Oid, ObjectType, OptimisticLockField) VALUES (@Oid, @Type, 0)
        INSERT INTO tblObligationsH (Oid, SerialNo, PreviousSerialNo, DocDate, FinancialOperationDate, tblCurrency, CurrencyRate, tblAccount, tblSupplier, SupplierName, tblFund, Description,
            AmountDrTotal, EQUDrTotal, tblConfObligationStatus, FuelConsumption, CRUser, CRDate, LUUser, LUDate, CreationDate, CreationForm, FirstSaveFlag, IsPrinted, Automatic, UnderInvert, WaitingInvert)
        SELECT @Oid, @ObSerial, @ObSerial, @Date, DATEADD(SECOND, 86399, CAST(CAST(@Date AS DATE) AS DATETIME)), @Currency, @Rate, b.tblAccount, @Supplier, b.NativeName, s.tblFund, 'FuelConsumption ' + CAST(@SerialNo AS NVARCHAR(20)),
            @Total, @Total * @Rate, @Status, @Fuel, @User, @Now, @User, @Now, @Now, 'FuelConsumption', 1, 0, 0, 0, 0
        FROM BasicDefinitionObject b JOIN tblSupplier s ON s.Oid = b.Oid WHERE b.Oid = @Supplier
        INSERT INTO tblObligationsD (Oid, tblObligationsH, SerialNo, tblAccount, tblFund, tblAsset, DrAmount, DrEQUAmount, LineDescription, CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
        SELECT NEWID(), @Oid, d.SerialNo, t.Account, s.tblFund, @Car, d.Amount, d.Amount * @Rate, d.FuelVoucherNo, @User, @Now, @User, @Now, 0
        FROM FuelConsumptionD d LEFT JOIN FuleType t ON t.Oid = d.FuleType LEFT JOIN tblSupplier s ON s.Oid = d.Supplier
        WHERE d.FuelConsumption = @Fuel AND d.GCRecord IS NULL AND d.Supplier = @Supplier
        SET @Count = @Count + 1
    END

    IF @Count > 0
    BEGIN
        UPDATE FuelConsumption SET FuelConsumptionConfStatus = (SELECT Oid FROM FuelConsumptionConfStatus WHERE SerialNo = 1 AND GCRecord IS NULL) WHERE Oid = @Fuel
        IF @Serial < 0
            UPDATE FuelConsumption SET PreviousSerialNo = SerialNo, SerialNo = (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM FuelConsumption WHERE SerialNo > 0) WHERE Oid = @Fuel
    END
    SELECT @Count
END
