CREATE OR ALTER PROCEDURE CreateInventoryVoucherItems
    @InventoryVoucherH uniqueidentifier,
    @StoreRoom uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- Get All Items of an inventory voucher: one line per item the store room holds, numbered in
    -- the items' order, with the quantity the item's transactions leave in that room. The counted
    -- quantity and its unit cost stay empty for the user to enter.
    INSERT INTO InventoryVoucherD (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, InventoryVoucherH, ItemD, CurrentQuantity, OptimisticLockField)
    SELECT NEWID(), ROW_NUMBER() OVER (ORDER BY h.SerialNo, d.SerialNo), GETDATE(), v.LUUser, GETDATE(), v.LUUser, v.Oid, d.Oid,
           ISNULL((SELECT SUM(t.Quantity) FROM ItemTrans t WHERE t.ItemD = d.Oid AND t.GCRecord IS NULL), 0), 0
    FROM InventoryVoucherH v
    INNER JOIN ItemD i ON i.StoreRoom = @StoreRoom
    INNER JOIN StoreBasicDeffinition d ON d.Oid = i.Oid AND d.GCRecord IS NULL
    INNER JOIN StoreBasicDeffinition h ON h.Oid = i.ItemH AND h.GCRecord IS NULL
    WHERE v.Oid = @InventoryVoucherH
END
