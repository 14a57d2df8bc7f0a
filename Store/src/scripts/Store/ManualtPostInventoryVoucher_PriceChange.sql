CREATE OR ALTER PROCEDURE ManualtPostInventoryVoucher_PriceChange
    @InventoryVoucherH uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- Posts the inventory voucher of an item's price change. The voucher moves to the first
    -- MakePositive status and takes its final number as the inventory voucher action gives it (the
    -- highest number + 1, at least counter 10's InitialCounter), which the price archive records.
    -- The change in the stock's value, (new price - old price) x the quantity on the voucher's
    -- lines, goes to the general ledger through an automatic journal voucher naming the inventory
    -- voucher (InventoryVoucherNo): the item's account against its fund's credit account on a rise,
    -- its fund's debit account on a fall, in the default currency. It is entered audited and
    -- PostGLDocs posts it.
    DECLARE @SerialNo bigint
    DECLARE @Counter bigint
    DECLARE @User uniqueidentifier
    DECLARE @ItemH uniqueidentifier
    DECLARE @Change float
    DECLARE @Amount float
    DECLARE @Account uniqueidentifier
    DECLARE @Fund uniqueidentifier
    DECLARE @FundAccount uniqueidentifier
    DECLARE @ItemSide int
    DECLARE @Currency uniqueidentifier
    DECLARE @JournalVoucher uniqueidentifier
    DECLARE @JournalSerialNo bigint
    DECLARE @ObjectType int

    SELECT @SerialNo = ISNULL(MAX(SerialNo), 0) + 1 FROM InventoryVoucherH WHERE SerialNo > 0 AND GCRecord IS NULL
    SELECT @Counter = InitialCounter FROM tblCounter WHERE SerialNo = 10 AND GCRecord IS NULL
    IF @Counter > @SerialNo
        SET @SerialNo = @Counter
    UPDATE InventoryVoucherH SET PreviousSerialNo = SerialNo, SerialNo = @SerialNo, LUDate = GETDATE(),
        InventoryVoucherStatus = (SELECT TOP 1 Oid FROM InventoryVoucherStatus WHERE MakePositive = 1 AND GCRecord IS NULL ORDER BY SerialNo)
    WHERE Oid = @InventoryVoucherH
    UPDATE ItemHPriceArchive SET VoucherNo = @SerialNo WHERE VoucherOid = @InventoryVoucherH

    SELECT TOP 1 @User = [User], @ItemH = ItemH, @Change = NewValue - OldValue FROM ItemHPriceArchive WHERE VoucherOid = @InventoryVoucherH
    SELECT @Amount = @Change * ISNULL(SUM(CurrentQuantity), 0) FROM InventoryVoucherD WHERE InventoryVoucherH = @InventoryVoucherH AND GCRecord IS NULL
    SELECT @Account = Account, @Fund = Fund FROM ItemH WHERE Oid = @ItemH
    IF @Amount >= 0
    BEGIN
        SET @ItemSide = 0
        SELECT @FundAccount = FundCAccount FROM tblFund WHERE Oid = @Fund
    END
    ELSE
    BEGIN
        SET @ItemSide = 1
        SET @Amount = -@Amount
        SELECT @FundAccount = FundDAccount FROM tblFund WHERE Oid = @Fund
    END
    SELECT TOP 1 @Currency = Oid FROM tblCurrency WHERE isDefault = 1

    SELECT @ObjectType = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'
    IF @ObjectType IS NULL
    BEGIN
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblJournalVoucherH', 'FundAccountingSys.Module')
        SELECT @ObjectType = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'
    END
    SET @JournalVoucher = NEWID()
    SELECT @JournalSerialNo = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH
    IF @JournalSerialNo >= 0
        SET @JournalSerialNo = -1
    INSERT INTO tblNoteHeader (Oid, OptimisticLockField, ObjectType) VALUES (@JournalVoucher, 0, @ObjectType)
    INSERT INTO tblJournalVoucherH (Oid, IsPrinted, FinancialOperationDate, SerialNo, LocalDrTotal, LocalCrTotal, Description, InventoryVoucherNo,
        CRDate, CRUser, LUDate, LUUser, tblJVoucherType, tblConfJournalVoucherStatus, PreviousSerialNo, JournalVoucheDate, Automatic,
        _dmaxSerial, FirstSaveFlag, IsValidNumOfFunds)
    VALUES (@JournalVoucher, 0, GETDATE(), @JournalSerialNo, @Amount, @Amount, N'Item price change, inventory voucher ' + CAST(@SerialNo AS nvarchar(20)),
        CAST(@SerialNo AS nvarchar(20)), GETDATE(), @User, GETDATE(), @User,
        (SELECT TOP 1 t.Oid FROM tblJVoucherType t INNER JOIN BasicDefinitionObject b ON b.Oid = t.Oid WHERE b.SerialNo = 1 AND b.GCRecord IS NULL),
        (SELECT TOP 1 Oid FROM tblConfJournalVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL), @JournalSerialNo, GETDATE(), 1, 2, 1, 1)
    INSERT INTO tblJournalVoucherD (Oid, SerialNo, CurrencyRate, Amount, LocalDrAmount, LocalCrAmount, tblAccount, tblCurrency, tblFund, LineDescription,
        CRDate, CRUser, LUDate, LUUser, tblJournalVoucherH, transactionType, OptimisticLockField)
    VALUES (NEWID(), 1, 1, @Amount, CASE WHEN @ItemSide = 0 THEN @Amount ELSE 0 END, CASE WHEN @ItemSide = 1 THEN @Amount ELSE 0 END,
        @Account, @Currency, @Fund, N'Item price change', GETDATE(), @User, GETDATE(), @User, @JournalVoucher, @ItemSide, 0)
    INSERT INTO tblJournalVoucherD (Oid, SerialNo, CurrencyRate, Amount, LocalDrAmount, LocalCrAmount, tblAccount, tblCurrency, tblFund, LineDescription,
        CRDate, CRUser, LUDate, LUUser, tblJournalVoucherH, transactionType, OptimisticLockField)
    VALUES (NEWID(), 2, 1, @Amount, CASE WHEN @ItemSide = 1 THEN @Amount ELSE 0 END, CASE WHEN @ItemSide = 0 THEN @Amount ELSE 0 END,
        @FundAccount, @Currency, @Fund, N'Item price change', GETDATE(), @User, GETDATE(), @User, @JournalVoucher, 1 - @ItemSide, 0)
    EXEC PostGLDocs @JournalVoucher, N'Journal'
END
