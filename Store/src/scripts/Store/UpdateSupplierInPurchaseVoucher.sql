CREATE OR ALTER TRIGGER UpdateSupplierInPurchaseVoucher ON QuotationRequestD AFTER INSERT, UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A quotation's line confirmed decides its item: the quotation's supplier becomes the supplier
    -- of the purchase voucher's lines of that item; a line no longer confirmed takes that supplier
    -- off them again. UpdatePurchaseVoucherD then works out whether the voucher can be transmitted.
    UPDATE d SET Supplier = q.Supplier
    FROM PurchaseVoucherD d
    INNER JOIN QuotationRequestH q ON q.PurchaseVoucherH = d.PurchaseVoucherH
    INNER JOIN inserted i ON i.QuotationRequestH = q.Oid AND i.Item = d.Item
    WHERE i.Confirmed = 1 AND d.GCRecord IS NULL
    UPDATE d SET Supplier = NULL
    FROM PurchaseVoucherD d
    INNER JOIN QuotationRequestH q ON q.PurchaseVoucherH = d.PurchaseVoucherH AND q.Supplier = d.Supplier
    INNER JOIN inserted i ON i.QuotationRequestH = q.Oid AND i.Item = d.Item
    INNER JOIN deleted o ON o.Oid = i.Oid
    WHERE i.Confirmed = 0 AND o.Confirmed = 1 AND d.GCRecord IS NULL
END
