CREATE OR ALTER TRIGGER UpdatePurchaseVoucherD ON PurchaseVoucherD AFTER INSERT, UPDATE, DELETE
AS
BEGIN
    SET NOCOUNT ON
    -- The lines saved, changed or deleted change their vouchers' totals and suppliers: their
    -- vouchers are updated as they are, so that Update_PurchaseVoucherH works out again each one's
    -- type, band, minimum of requests and whether it can be transmitted.
    UPDATE PurchaseVoucherH SET LUDate = LUDate
    WHERE Oid IN (SELECT PurchaseVoucherH FROM inserted UNION SELECT PurchaseVoucherH FROM deleted)
END
