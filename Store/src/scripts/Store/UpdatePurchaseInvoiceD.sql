CREATE OR ALTER TRIGGER UpdatePurchaseInvoiceD ON PurchaseInvoiceD AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    -- A purchase invoice's line saved or changed gets its total, quantity by unit price, from
    -- which the invoice's discounts are taken (PurchaseInvoiceH.CalculateDiscount); its invoice is
    -- updated as it is, so that Update_PurchaseInvoiceH adds up the invoice's total again.
    UPDATE PurchaseInvoiceD SET TotalPrice = ISNULL(Quantity, 0) * ISNULL(UnitPrice, 0) WHERE Oid IN (SELECT Oid FROM inserted)
    UPDATE PurchaseInvoiceH SET LUDate = LUDate
    WHERE Oid IN (SELECT PurchaseInvoiceH FROM inserted UNION SELECT PurchaseInvoiceH FROM deleted)
END
