CREATE OR ALTER PROCEDURE CreateBidsAndQuotation
    @PurchaseVoucherH uniqueidentifier,
    @RequestsNumber int,
    @PurchaseVoucherType int
AS
BEGIN
    SET NOCOUNT ON
    -- Makes the requests a purchase voucher asks for: @RequestsNumber quotation requests (type 1)
    -- or bid requests (type 2), each with the next serial number and a line for each line of the
    -- voucher that is not cancelled (item and quantity). Quotations are priced in the voucher's
    -- currency, or the store's default currency, for the supplier's prices to be entered.
    DECLARE @Number int
    DECLARE @Request uniqueidentifier
    DECLARE @SerialNo bigint
    DECLARE @Lines int
    DECLARE @User uniqueidentifier
    DECLARE @Currency uniqueidentifier
    SELECT @User = LUUser, @Currency = Currency FROM PurchaseVoucherH WHERE Oid = @PurchaseVoucherH
    IF @Currency IS NULL
        SELECT TOP 1 @Currency = Oid FROM tblCurrency WHERE StoreDefaultCurrency = 1
    SELECT @Lines = COUNT(*) FROM PurchaseVoucherD
    WHERE PurchaseVoucherH = @PurchaseVoucherH AND GCRecord IS NULL AND ISNULL(Cancel, 0) = 0
    SET @Number = 1
    WHILE @Number <= @RequestsNumber
    BEGIN
        SET @Request = NEWID()
        IF @PurchaseVoucherType = 1
        BEGIN
            SELECT @SerialNo = ISNULL(MAX(SerialNo), 0) + 1 FROM QuotationRequestH WHERE GCRecord IS NULL
            INSERT INTO QuotationRequestH (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, DMaxNumber, PurchaseVoucherH, TotalPrice,
                IncludeingVat, Currency, _dmaxSerial, OptimisticLockField)
            VALUES (@Request, @SerialNo, GETDATE(), @User, GETDATE(), @User, @Lines, @PurchaseVoucherH, 0, 0, @Currency, @Lines, 0)
            INSERT INTO QuotationRequestD (Oid, MeetSpecifications, Item, SerialNo, CRDate, CRUser, LUDate, LUUser, LocalPrice, SupplierPrice,
                QuotationRequestH, Confirmed, Quantity, TotalPrice, Locked, Canceled, OptimisticLockField)
            SELECT NEWID(), 0, Item, ROW_NUMBER() OVER (ORDER BY SerialNo), GETDATE(), @User, GETDATE(), @User, 0, 0,
                @Request, 0, Quantity, 0, 0, 0, 0
            FROM PurchaseVoucherD
            WHERE PurchaseVoucherH = @PurchaseVoucherH AND GCRecord IS NULL AND ISNULL(Cancel, 0) = 0
        END
        IF @PurchaseVoucherType = 2
        BEGIN
            SELECT @SerialNo = ISNULL(MAX(SerialNo), 0) + 1 FROM BidRequestH WHERE GCRecord IS NULL
            INSERT INTO BidRequestH (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, PurchaseVoucherH, OptimisticLockField)
            VALUES (@Request, @SerialNo, GETDATE(), @User, GETDATE(), @User, @PurchaseVoucherH, 0)
            INSERT INTO BidRequestD (Oid, SerialNo, Item, Quantity, BidRequestH, OptimisticLockField)
            SELECT NEWID(), ROW_NUMBER() OVER (ORDER BY SerialNo), Item, Quantity, @Request, 0
            FROM PurchaseVoucherD
            WHERE PurchaseVoucherH = @PurchaseVoucherH AND GCRecord IS NULL AND ISNULL(Cancel, 0) = 0
        END
        SET @Number = @Number + 1
    END
    -- The voucher's requests now count towards its minimum (Update_PurchaseVoucherH).
    UPDATE PurchaseVoucherH SET LUDate = LUDate WHERE Oid = @PurchaseVoucherH
END
