CREATE OR ALTER TRIGGER Insert_PurchaseInvoice_Trans ON PurchaseInvoiceH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A purchase invoice that brings its goods itself (no entry or direct entry voucher received
    -- them) puts them into its store room when it is confirmed (its MakePositive status): a stock
    -- row (ItemTrans) for each line, under the invoice's name and number, with the line's quantity
    -- and unit price, in the item's row of that room (ItemD). An invoice that changes status again
    -- (deleted) takes its rows back.
    DELETE FROM ItemTrans WHERE VoucherForigenName = N'Purchase Invoice' AND SerialNo IN
        (SELECT i.SerialNo FROM inserted i INNER JOIN deleted o ON o.Oid = i.Oid WHERE i.PurchaseInvoiceStatus <> o.PurchaseInvoiceStatus)
    INSERT INTO ItemTrans (Oid, SerialNo, VoucherName, VoucherForigenName, StoreRoom, Employee, Fund, CostCenter, Automatic, ItemD, ItemH,
        Quantity, UnitPrice, SuppliesOrder, tblEmployee, Department, SubDepartment, Supplier, CRDate, VoucherCRDate, OptimisticLockField)
    SELECT NEWID(), i.SerialNo, N'فاتورة شراء', N'Purchase Invoice', i.StoreRoom, i.LUUser, i.Fund, i.CostCenter, i.Automatic,
        ISNULL(d.ItemD, (SELECT TOP 1 r.Oid FROM ItemD r INNER JOIN StoreBasicDeffinition b ON b.Oid = r.Oid AND b.GCRecord IS NULL
            WHERE r.ItemH = d.Item AND r.StoreRoom = i.StoreRoom)), d.Item,
        d.Quantity, d.UnitPrice, i.SuppliesOrder, i.Employee, i.Department, i.SubDepartment, i.Supplier, GETDATE(), i.CRDate, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN PurchaseInvoiceStatus s ON s.Oid = i.PurchaseInvoiceStatus
    INNER JOIN PurchaseInvoiceD d ON d.PurchaseInvoiceH = i.Oid AND d.GCRecord IS NULL
    WHERE i.PurchaseInvoiceStatus <> o.PurchaseInvoiceStatus AND s.MakePositive = 1 AND i.EntryVoucherH IS NULL AND i.DirectEntryVoucherH IS NULL
END
