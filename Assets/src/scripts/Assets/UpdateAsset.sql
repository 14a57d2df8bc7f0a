CREATE OR ALTER TRIGGER UpdateAsset ON assetsAssetsTransaction AFTER INSERT AS
BEGIN
    SET NOCOUNT ON
    -- an asset holds what its last movement leaves: the units, and as accumulated depreciation the
    -- cost of the units held less their book value
    UPDATE a SET NumberOfUnits = t.Quantity, CumulativeDepreciation = ROUND(t.Quantity * t.ExpectedCost - t.BalanceOfBookValue, 3)
    FROM assetsAsset a JOIN inserted t ON t.AssetsAsset = a.Oid
    WHERE t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL)
END
