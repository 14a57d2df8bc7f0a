CREATE OR ALTER TRIGGER Update_PurchaseInvoiceH ON PurchaseInvoiceH AFTER INSERT, UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A purchase invoice's total is the sum of its lines' totals (UpdatePurchaseInvoiceD), before
    -- the discounts that give its TotalAfterDiscount.
    UPDATE h SET TotalPrice = ISNULL((SELECT SUM(d.TotalPrice) FROM PurchaseInvoiceD d WHERE d.PurchaseInvoiceH = h.Oid AND d.GCRecord IS NULL), 0)
    FROM PurchaseInvoiceH h INNER JOIN inserted i ON i.Oid = h.Oid
END
