CREATE OR ALTER TRIGGER Insert_assetsCapitalizationVoucher_Trans ON assetsCapitalizationVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- a posted capitalization adds its lines' units and costs to the assets.
    -- Each movement carries the quantity held after it, the average unit cost and the book value
    -- on from the asset's last movement (t), which the voucher lines read as the asset's state.
    INSERT INTO assetsAssetsTransaction (Oid, AssetsAsset, SerialNo, VoucherNo, VoucherType, TransactionDate, Currency, CurrencyRate, UnitPrice, Amount, EQUAmount, InQuantity, OutQuantity, Quantity, ExpectedCost, Debit, Credit, BalanceOfBookValue, OptimisticLockField)
    SELECT NEWID(), d.Asset, (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsAssetsTransaction) + ROW_NUMBER() OVER (ORDER BY d.SerialNo),
        i.SerialNo, N'سند رسملة', ISNULL(i.FinancialDate, GETDATE()),
        d.Currency, CASE WHEN d.Amount = 0 THEN 1 ELSE d.EquivalentAmount / d.Amount END, d.UnitPrice, d.Amount, d.EquivalentAmount,
        d.Quantity, 0, ISNULL(t.Quantity, 0) + d.Quantity,
        CASE WHEN ISNULL(t.Quantity, 0) + d.Quantity = 0 THEN 0 ELSE (ISNULL(t.Quantity, 0) * ISNULL(t.ExpectedCost, 0) + d.EquivalentAmount) / (ISNULL(t.Quantity, 0) + d.Quantity) END,
        d.EquivalentAmount, 0, ISNULL(t.BalanceOfBookValue, 0) + d.EquivalentAmount, 0
    FROM inserted i JOIN deleted o ON o.Oid = i.Oid
    JOIN assetsCapitalizationVoucherD d ON d.assetsCapitalizationVoucherH = i.Oid AND d.GCRecord IS NULL
    LEFT JOIN assetsAssetsTransaction t ON t.AssetsAsset = d.Asset AND t.GCRecord IS NULL
        AND t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = d.Asset AND GCRecord IS NULL)
    WHERE i.SerialNo > 0 AND o.SerialNo < 0
END
