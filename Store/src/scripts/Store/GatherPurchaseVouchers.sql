CREATE OR ALTER PROCEDURE GatherPurchaseVouchers
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The purchase vouchers the user marked to gather (Gather, not yet Gathered, GatherUser) are
    -- merged into one new voucher: a draft at the first status with the next serial number, the
    -- store room, fund, cost center, currency, type and priority of the first of them, and a copy of each of
    -- their lines that is not cancelled. Each gathered voucher is marked Gathered and points at it.
    DECLARE @NewVoucher uniqueidentifier
    DECLARE @SerialNo bigint
    SET @NewVoucher = NEWID()
    SELECT @SerialNo = ISNULL(MAX(SerialNo), 0) + 1 FROM PurchaseVoucherH WHERE GCRecord IS NULL
    INSERT INTO PurchaseVoucherH (Oid, Priority, Printed, MakePositive, Rejected, Stopped, DMaxNumber, SerialNo, CRDate, CRUser, LUDate, LUUser,
        PreviousSerialNo, PurchaseVoucherStatus, Fund, CostCenter, StoreRoom, Automatic, QuatationRequestNumber, BidsRequestNumber,
        PurchaseVoucherType, CanTransmit, SysHeigherPrice, SysLowerPrice, MinQuotation, Gather, Gathered, IsGathers, Currency,
        _dmaxSerial, FirstSaveFlag, OptimisticLockField)
    SELECT TOP 1 @NewVoucher, Priority, 0, 0, 0, 0, 0, @SerialNo, GETDATE(), @User, GETDATE(), @User,
        @SerialNo, (SELECT TOP 1 Oid FROM PurchaseVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL), Fund, CostCenter, StoreRoom, 1, 0, 0,
        PurchaseVoucherType, 0, 0, 0, 0, 0, 0, 1, Currency,
        0, 1, 0
    FROM PurchaseVoucherH
    WHERE Gather = 1 AND ISNULL(Gathered, 0) = 0 AND GatherUser = @User AND GCRecord IS NULL
    ORDER BY SerialNo
    INSERT INTO PurchaseVoucherD (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, PurchaseVoucherH, Item, Quantity, UnitPrice, Supplier,
        BudgetDecistion, Cancel, OptimisticLockField)
    SELECT NEWID(), ROW_NUMBER() OVER (ORDER BY h.SerialNo, d.SerialNo), GETDATE(), @User, GETDATE(), @User, @NewVoucher, d.Item, d.Quantity,
        d.UnitPrice, d.Supplier, d.BudgetDecistion, 0, 0
    FROM PurchaseVoucherD d
    INNER JOIN PurchaseVoucherH h ON h.Oid = d.PurchaseVoucherH
    WHERE h.Gather = 1 AND ISNULL(h.Gathered, 0) = 0 AND h.GatherUser = @User AND h.GCRecord IS NULL
        AND d.GCRecord IS NULL AND ISNULL(d.Cancel, 0) = 0
    UPDATE PurchaseVoucherH SET DMaxNumber = (SELECT COUNT(*) FROM PurchaseVoucherD WHERE PurchaseVoucherH = @NewVoucher),
        _dmaxSerial = (SELECT COUNT(*) FROM PurchaseVoucherD WHERE PurchaseVoucherH = @NewVoucher)
    WHERE Oid = @NewVoucher
    UPDATE PurchaseVoucherH SET Gathered = 1, GatheringPurchaseVoucherH = @NewVoucher, LUDate = GETDATE(), LUUser = @User
    WHERE Gather = 1 AND ISNULL(Gathered, 0) = 0 AND GatherUser = @User AND GCRecord IS NULL
END
