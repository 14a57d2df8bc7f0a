CREATE OR ALTER TRIGGER Insert_ShippedVoucher_Trans ON ShippedVoucherD AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    -- An issue voucher has its final number from the start and no approval: its items leave its
    -- store room as its lines are saved. The stock rows (ItemTrans) of the vouchers whose lines
    -- were saved, changed or deleted are written again from their lines, under the voucher's name
    -- and number: each line's quantity out of the item's row of that room (ItemD), at the item's
    -- price, to the voucher's employee and department.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Issue Voucher' AND SerialNo IN
        (SELECT SerialNo FROM ShippedVoucherH WHERE Oid IN (SELECT ShippedVoucherH FROM inserted UNION SELECT ShippedVoucherH FROM deleted))
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, Fund, CostCenter, Automatic, ItemD, ItemH,
        Quantity, UnitPrice, SuppliesOrder, tblEmployee, Department, SubDepartment, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), h.SerialNo, N'سند صرف', N'Issue Voucher', h.StoreRoom, h.LUUser, h.Fund, h.CostCenter, h.Automatic,
        ISNULL(d.ItemD, (SELECT TOP 1 r.Oid FROM ItemD r INNER JOIN StoreBasicDeffinition b ON b.Oid = r.Oid AND b.GCRecord IS NULL
            WHERE r.ItemH = d.Item AND r.StoreRoom = h.StoreRoom)), d.Item,
        -d.Quantity, t.UnitPrice, h.SuppliesOrder, h.Employee, h.Department, h.SubDepartment, GETDATE(), h.CRDate, 0
    FROM ShippedVoucherH h
    INNER JOIN ShippedVoucherD d ON d.ShippedVoucherH = h.Oid AND d.GCRecord IS NULL
    INNER JOIN ItemH t ON t.Oid = d.Item
    WHERE h.Oid IN (SELECT ShippedVoucherH FROM inserted UNION SELECT ShippedVoucherH FROM deleted)
END
