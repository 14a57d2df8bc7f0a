CREATE OR ALTER TRIGGER Insert_DirectEntryVoucher_Trans ON DirectEntryVoucherH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A direct entry voucher brings its items into its store room when it is confirmed (its
    -- MakePositive status): a stock row (ItemTrans) for each line, under the voucher's name and
    -- final number, with the line's quantity and local unit price, in the item's row of that room
    -- (ItemD). A voucher that changes status again (deleted) takes its rows back.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Direct Entry Voucher' AND SerialNo IN
        (SELECT i.SerialNo FROM inserted i INNER JOIN deleted o ON o.Oid = i.Oid WHERE i.DirectEntryVoucherStatus <> o.DirectEntryVoucherStatus)
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, Fund, CostCenter, Automatic, ItemD, ItemH,
        Quantity, UnitPrice, tblEmployee, Department, SubDepartment, Supplier, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), i.SerialNo, N'سند إدخال مباشر', N'Direct Entry Voucher', i.StoreRoom, i.LUUser, i.Fund, i.CostCenter, i.Automatic,
        (SELECT TOP 1 r.Oid FROM ItemD r INNER JOIN StoreBasicDeffinition b ON b.Oid = r.Oid AND b.GCRecord IS NULL
            WHERE r.ItemH = d.Item AND r.StoreRoom = i.StoreRoom), d.Item,
        d.Quantity, d.UnitPrice, i.Employee, i.Department, i.SubDepartment, i.Supplier, GETDATE(), i.CRDate, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN DirectEntryVoucherStatus s ON s.Oid = i.DirectEntryVoucherStatus
    INNER JOIN DirectEntryVoucherD d ON d.DirectEntryVoucherH = i.Oid AND d.GCRecord IS NULL
    WHERE i.DirectEntryVoucherStatus <> o.DirectEntryVoucherStatus AND s.MakePositive = 1
END
