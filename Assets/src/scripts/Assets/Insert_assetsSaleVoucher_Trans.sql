CREATE OR ALTER TRIGGER Insert_assetsSaleVoucher_Trans ON assetsSaleVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- a posted sale takes the units sold out of the assets with their net book value.
    -- Each movement carries the quantity held after it, the average unit cost and the book value
    -- on from the asset's last movement (t), which the voucher lines read as the asset's state.
    INSERT INTO assetsAssetsTransaction (Oid, AssetsAsset, SerialNo, VoucherNo, VoucherType, TransactionDate, Currency, CurrencyRate, UnitPrice, Amount, EQUAmount, InQuantity, OutQuantity, Quantity, ExpectedCost, Debit, Credit, BalanceOfBookValue, OptimisticLockField)
    SELECT NEWID(), d.Asset, (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsAssetsTransaction) + ROW_NUMBER() OVER (ORDER BY d.SerialNo),
        i.SerialNo, N'سند بيع', ISNULL(i.FinancialDate, GETDATE()),
        d.Currency, d.CurrancyRate, d.UnitPrice, d.Amount, d.AmountEquivalent,
        0, d.Quantity, ISNULL(t.Quantity, 0) - d.Quantity, ISNULL(t.ExpectedCost, 0),
        0, d.BookValue - d.CumulativeDepreciation, ISNULL(t.BalanceOfBookValue, 0) - (d.BookValue - d.CumulativeDepreciation), 0
    FROM inserted i JOIN deleted o ON o.Oid = i.Oid
    JOIN assetsSaleVoucherD d ON d.assetsSaleVoucherH = i.Oid AND d.GCRecord IS NULL
    LEFT JOIN assetsAssetsTransaction t ON t.AssetsAsset = d.Asset AND t.GCRecord IS NULL
        AND t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = d.Asset AND GCRecord IS NULL)
    WHERE i.SerialNo > 0 AND o.SerialNo < 0
END
