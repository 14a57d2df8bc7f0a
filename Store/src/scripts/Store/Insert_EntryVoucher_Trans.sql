CREATE OR ALTER TRIGGER Insert_EntryVoucher_Trans ON EntryVoucherH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- An entry voucher brings its items into its store room when it is confirmed (a MakePositive
    -- status that is not Stopped): a stock row (ItemTrans) for each line, under the voucher's name
    -- and final number, with the line's quantity, in the item's row of that room (ItemD). A
    -- voucher that changes status again (stopped) takes its rows back.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Entry Voucher' AND SerialNo IN
        (SELECT i.SerialNo FROM inserted i INNER JOIN deleted o ON o.Oid = i.Oid WHERE i.EntryVoucherStatus <> o.EntryVoucherStatus)
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, Fund, CostCenter, Automatic, ItemD, ItemH,
        Quantity, UnitPrice, SuppliesOrder, tblEmployee, Department, SubDepartment, Supplier, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), i.SerialNo, N'سند إدخال', N'Entry Voucher', i.StoreRoom, i.LUUser, i.Fund, i.CostCenter, i.Automatic,
        ISNULL(d.ItemD, (SELECT TOP 1 r.Oid FROM ItemD r INNER JOIN StoreBasicDeffinition b ON b.Oid = r.Oid AND b.GCRecord IS NULL
            WHERE r.ItemH = d.Item AND r.StoreRoom = i.StoreRoom)), d.Item,
        d.Quantity, d.UnitPrice, i.SuppliesOrder, i.Employee, i.Department, i.SubDepartment, i.Supplier, GETDATE(), i.CRDate, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN EntryVoucherStatus s ON s.Oid = i.EntryVoucherStatus
    INNER JOIN EntryVoucherD d ON d.EntryVoucherH = i.Oid AND d.GCRecord IS NULL
    WHERE i.EntryVoucherStatus <> o.EntryVoucherStatus AND s.MakePositive = 1 AND ISNULL(s.Stopped, 0) = 0
END
