CREATE OR ALTER TRIGGER Insert_InventoryVoucher_Trans ON InventoryVoucherH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- An inventory voucher sets the stock of its counted lines when it is transferred (its
    -- MakePositive status): for each line with a counted quantity (StartQuantity), a stock row
    -- (ItemTrans) of the item's row in the room (ItemD), under the voucher's name and final number,
    -- with the difference between the count and the quantity the room held (CurrentQuantity), at
    -- the counted unit cost. A voucher that changes status again takes its rows back.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Inventory Voucher' AND SerialNo IN
        (SELECT i.SerialNo FROM inserted i INNER JOIN deleted o ON o.Oid = i.Oid WHERE i.InventoryVoucherStatus <> o.InventoryVoucherStatus)
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, ItemD, ItemH,
        Quantity, UserStartQuantity, UnitPrice, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), i.SerialNo, N'سند جرد', N'Inventory Voucher', r.StoreRoom, i.LUUser, d.ItemD, r.ItemH,
        d.StartQuantity - ISNULL(d.CurrentQuantity, 0), d.StartQuantity, d.StartQtyUnitCost, GETDATE(), i.CRDate, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN InventoryVoucherStatus s ON s.Oid = i.InventoryVoucherStatus
    INNER JOIN InventoryVoucherD d ON d.InventoryVoucherH = i.Oid AND d.GCRecord IS NULL
    INNER JOIN ItemD r ON r.Oid = d.ItemD
    WHERE i.InventoryVoucherStatus <> o.InventoryVoucherStatus AND s.MakePositive = 1 AND d.StartQuantity IS NOT NULL
END
