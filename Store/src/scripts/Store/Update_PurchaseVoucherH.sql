CREATE OR ALTER TRIGGER Update_PurchaseVoucherH ON PurchaseVoucherH AFTER INSERT, UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A purchase voucher's total (its lines that are not cancelled, quantity by unit price) against
    -- the latest purchase price setting in use gives the way it is bought: up to LowerPrice (the
    -- band from StartPrice, 0) a regular purchase with a supplier on each line (type 0); up to
    -- MiddlePrice2 (the band MiddlePrice1 to MiddlePrice2) by quotation requests (type 1), at least
    -- QuotationRequestNo1 of them; above it (the band from HigherPrice) by bid requests (type 2), at
    -- least QuotationRequsetNo2. The voucher keeps its band's limits and that minimum. It can be
    -- transmitted once each of its lines has its supplier and it has at least that many requests.
    -- With no price setting every voucher is regular. Saving the voucher's lines runs it again
    -- (UpdatePurchaseVoucherD), and so does a saved voucher that the program still held as before;
    -- a purchased voucher (its status MakePositive) keeps what it was bought by.
    DECLARE @LowerPrice float
    DECLARE @MiddlePrice1 float
    DECLARE @MiddlePrice2 float
    DECLARE @HigherPrice float
    DECLARE @QuotationRequestNo1 int
    DECLARE @QuotationRequsetNo2 int
    SELECT TOP 1 @LowerPrice = s.LowerPrice, @MiddlePrice1 = s.MiddlePrice1, @MiddlePrice2 = s.MiddlePrice2, @HigherPrice = s.HigherPrice,
        @QuotationRequestNo1 = s.QuotationRequestNo1, @QuotationRequsetNo2 = s.QuotationRequsetNo2
    FROM PurchasePriceSetting s INNER JOIN StoreBasicDeffinition b ON b.Oid = s.Oid
    WHERE b.GCRecord IS NULL AND ISNULL(b.DeActivation, 0) = 0 ORDER BY b.SerialNo DESC
    SELECT h.Oid, ISNULL((SELECT SUM(d.Quantity * d.UnitPrice) FROM PurchaseVoucherD d
        WHERE d.PurchaseVoucherH = h.Oid AND d.GCRecord IS NULL AND ISNULL(d.Cancel, 0) = 0), 0) AS Total, 0 AS VoucherType
    INTO #Vouchers
    FROM PurchaseVoucherH h WHERE h.Oid IN (SELECT Oid FROM inserted) AND ISNULL(h.MakePositive, 0) = 0
    UPDATE #Vouchers SET VoucherType = CASE WHEN @LowerPrice IS NULL OR Total <= @LowerPrice THEN 0
        WHEN Total <= @MiddlePrice2 THEN 1 ELSE 2 END
    UPDATE h SET
        PurchaseVoucherType = v.VoucherType,
        SysLowerPrice = CASE v.VoucherType WHEN 0 THEN 0 WHEN 1 THEN @MiddlePrice1 ELSE @HigherPrice END,
        SysHeigherPrice = CASE v.VoucherType WHEN 0 THEN ISNULL(@LowerPrice, 0) WHEN 1 THEN @MiddlePrice2 ELSE 0 END,
        MinQuotation = CASE v.VoucherType WHEN 0 THEN 0 WHEN 1 THEN @QuotationRequestNo1 ELSE @QuotationRequsetNo2 END
    FROM PurchaseVoucherH h INNER JOIN #Vouchers v ON v.Oid = h.Oid
    UPDATE h SET CanTransmit = CASE WHEN EXISTS (SELECT * FROM PurchaseVoucherD d
            WHERE d.PurchaseVoucherH = h.Oid AND d.GCRecord IS NULL AND ISNULL(d.Cancel, 0) = 0)
        AND NOT EXISTS (SELECT * FROM PurchaseVoucherD d
            WHERE d.PurchaseVoucherH = h.Oid AND d.GCRecord IS NULL AND ISNULL(d.Cancel, 0) = 0 AND d.Supplier IS NULL)
        AND ISNULL(h.MinQuotation, 0) <= CASE h.PurchaseVoucherType
            WHEN 1 THEN (SELECT COUNT(*) FROM QuotationRequestH q WHERE q.PurchaseVoucherH = h.Oid AND q.GCRecord IS NULL)
            WHEN 2 THEN (SELECT COUNT(*) FROM BidRequestH b WHERE b.PurchaseVoucherH = h.Oid AND b.GCRecord IS NULL)
            ELSE 0 END
        THEN 1 ELSE 0 END
    FROM PurchaseVoucherH h INNER JOIN #Vouchers v ON v.Oid = h.Oid
END
