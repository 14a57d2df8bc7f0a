CREATE OR ALTER PROCEDURE StoreItemHChangePrice
    @OldPrice float,
    @NewPrice float,
    @ItemH uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- Records a change of an item's price as a draft inventory voucher (an inventory adjustment at
    -- the first status, numbered below the lowest draft as a new voucher is, in the item's default
    -- store room) with a line for each store row of the item: the quantity it holds, counted at the
    -- new price. The change is archived with the voucher; the voucher's Oid is returned.
    DECLARE @Voucher uniqueidentifier
    DECLARE @SerialNo bigint
    DECLARE @StoreRoom uniqueidentifier
    DECLARE @Lines int
    SET @Voucher = NEWID()
    SELECT @SerialNo = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM InventoryVoucherH WHERE GCRecord IS NULL
    IF @SerialNo = 0
        SET @SerialNo = -1
    SELECT @StoreRoom = DefaultStoreRoom FROM ItemH WHERE Oid = @ItemH
    IF @StoreRoom IS NULL
        SELECT TOP 1 @StoreRoom = i.StoreRoom FROM ItemD i
        INNER JOIN StoreBasicDeffinition d ON d.Oid = i.Oid AND d.GCRecord IS NULL
        WHERE i.ItemH = @ItemH ORDER BY d.SerialNo
    INSERT INTO InventoryVoucherD (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, InventoryVoucherH, ItemD, StartQtyUnitCost,
        CurrentQuantity, OptimisticLockField)
    SELECT NEWID(), ROW_NUMBER() OVER (ORDER BY d.SerialNo), GETDATE(), @User, GETDATE(), @User, @Voucher, i.Oid, @NewPrice,
        ISNULL((SELECT SUM(t.Quantity) FROM ItemTrans t WHERE t.ItemD = i.Oid AND t.GCRecord IS NULL), 0), 0
    FROM ItemD i
    INNER JOIN StoreBasicDeffinition d ON d.Oid = i.Oid AND d.GCRecord IS NULL
    WHERE i.ItemH = @ItemH
    UPDATE InventoryVoucherD SET StartQuantity = CurrentQuantity WHERE InventoryVoucherH = @Voucher
    SELECT @Lines = COUNT(*) FROM InventoryVoucherD WHERE InventoryVoucherH = @Voucher
    INSERT INTO InventoryVoucherH (Oid, DMaxNumber, Printed, SerialNo, Description, CRDate, CRUser, LUDate, LUUser, PreviousSerialNo,
        InventoryVoucherStatus, StoreRoom, VoucherType, _dmaxSerial, FirstSaveFlag, OptimisticLockField)
    SELECT @Voucher, @Lines, 0, @SerialNo, N'Price change: ' + ISNULL(h.NativeName, N''), GETDATE(), @User, GETDATE(), @User, @SerialNo,
        (SELECT TOP 1 Oid FROM InventoryVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL), @StoreRoom, 1, @Lines, 1, 0
    FROM StoreBasicDeffinition h WHERE h.Oid = @ItemH
    INSERT INTO ItemHPriceArchive (Oid, ItemH, OldValue, NewValue, ChangeDate, [User], VoucherOid, Voucher, VoucherNo, OptimisticLockField)
    VALUES (NEWID(), @ItemH, @OldPrice, @NewPrice, GETDATE(), @User, @Voucher, N'InventoryVoucherH', @SerialNo, 0)
    SELECT @Voucher AS Oid
END
