CREATE OR ALTER TRIGGER Insert_ReturnItemsVoucher_Trans ON ReturnItemsVoucherH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A return voucher brings the returned items back into its store room when it is confirmed
    -- (its MakePositive status): a stock row (ItemTrans) for each line, under the voucher's name
    -- and final number, with the line's quantity, in the item's row of that room (ItemD). A
    -- voucher that changes status again takes its rows back.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Return Items Voucher' AND SerialNo IN
        (SELECT i.SerialNo FROM inserted i INNER JOIN deleted o ON o.Oid = i.Oid WHERE i.ReturnItemsVoucherStatus <> o.ReturnItemsVoucherStatus)
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, Fund, CostCenter, Automatic, ItemD, ItemH,
        Quantity, UnitPrice, SuppliesOrder, tblEmployee, Department, SubDepartment, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), i.SerialNo, N'سند إرجاع', N'Return Items Voucher', i.StoreRoom, i.LUUser, i.Fund, i.CostCenter, i.Automatic,
        (SELECT TOP 1 r.Oid FROM ItemD r INNER JOIN StoreBasicDeffinition b ON b.Oid = r.Oid AND b.GCRecord IS NULL
            WHERE r.ItemH = d.Item AND r.StoreRoom = i.StoreRoom), d.Item,
        d.Quantity, d.UnitPrice, i.SuppliesOrder, i.Employee, i.Department, i.SubDepartment, GETDATE(), i.CRDate, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN ReturnItemsVoucherStatus s ON s.Oid = i.ReturnItemsVoucherStatus
    INNER JOIN ReturnItemsVoucherD d ON d.ReturnItemsVoucherH = i.Oid AND d.GCRecord IS NULL
    WHERE i.ReturnItemsVoucherStatus <> o.ReturnItemsVoucherStatus AND s.MakePositive = 1
END
