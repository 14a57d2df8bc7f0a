CREATE OR ALTER TRIGGER Insert_assetsDepreciationVoucher_Trans ON assetsDepreciationVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- a posted depreciation lowers each asset's book value by its period's depreciation.
    -- Each movement carries the quantity held after it, the average unit cost and the book value
    -- on from the asset's last movement (t), which the voucher lines read as the asset's state.
    INSERT INTO assetsAssetsTransaction (Oid, AssetsAsset, SerialNo, VoucherNo, VoucherType, TransactionDate, Currency, CurrencyRate, UnitPrice, Amount, EQUAmount, InQuantity, OutQuantity, Quantity, ExpectedCost, Debit, Credit, BalanceOfBookValue, OptimisticLockField)
    SELECT NEWID(), d.Asset, (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsAssetsTransaction) + ROW_NUMBER() OVER (ORDER BY d.SerialNo),
        i.SerialNo, N'سند استهلاك', ISNULL(i.DateCalculation, GETDATE()),
        (SELECT TOP 1 Oid FROM tblCurrency WHERE isDefault = 1), 1, 0, d.TotalDepreciationOfPeriod, d.TotalDepreciationOfPeriod,
        0, 0, ISNULL(t.Quantity, 0), ISNULL(t.ExpectedCost, 0),
        0, d.TotalDepreciationOfPeriod, ISNULL(t.BalanceOfBookValue, 0) - d.TotalDepreciationOfPeriod, 0
    FROM inserted i JOIN deleted o ON o.Oid = i.Oid
    JOIN assetsDepreciationVoucherD d ON d.assetsDepreciationVoucherH = i.Oid AND d.GCRecord IS NULL
    LEFT JOIN assetsAssetsTransaction t ON t.AssetsAsset = d.Asset AND t.GCRecord IS NULL
        AND t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = d.Asset AND GCRecord IS NULL)
    WHERE i.SerialNo > 0 AND o.SerialNo < 0
END
