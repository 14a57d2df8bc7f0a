CREATE OR ALTER PROCEDURE AssetsDetailFund @StartDate datetime, @EndDate datetime, @Fund1 nvarchar(100), @Fund2 nvarchar(100), @Asset1 int, @Asset2 int AS
BEGIN
    SET NOCOUNT ON
    -- each asset of the fund and asset ranges (-1 and 0: no bound) with its cost before the period
    -- (amount), added and taken out in it, at its end (diff), its accumulated depreciation before
    -- and after the period, the period's depreciation and its net value at the end, from the
    -- movements: cost is the units held by the average unit cost, depreciation the cost less the
    -- book value
    SELECT c.NativeName AS AssetsClassification, s.NativeName AS AssetsSubClassification, g.NativeName AS AssetsGroup, sg.NativeName AS AssetsSubGroup,
        x.Name AS Assets, x.FundName, x.CostStart AS amount, x.Added AS Debit, x.CostStart + x.Added - x.CostEnd AS Credit, x.CostEnd AS diff,
        x.CostStart - x.BookStart AS AccumulatedDepreciation, x.Depreciation AS PeriodDepreciation,
        x.CostEnd - x.BookEnd AS NewAccumulatedDepreciation, x.BookEnd AS NetValue
    FROM (SELECT a.Oid, a.assetsClassification, a.assetsSubClassification, a.[Group], a.SubGroup, b.NativeName AS Name, fb.NativeName AS FundName,
            ISNULL((SELECT TOP 1 Quantity * ExpectedCost FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND TransactionDate < @StartDate ORDER BY SerialNo DESC), 0) AS CostStart,
            ISNULL((SELECT TOP 1 BalanceOfBookValue FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND TransactionDate < @StartDate ORDER BY SerialNo DESC), 0) AS BookStart,
            ISNULL((SELECT TOP 1 Quantity * ExpectedCost FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND TransactionDate <= @EndDate ORDER BY SerialNo DESC), 0) AS CostEnd,
            ISNULL((SELECT TOP 1 BalanceOfBookValue FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND TransactionDate <= @EndDate ORDER BY SerialNo DESC), 0) AS BookEnd,
            ISNULL((SELECT SUM(EQUAmount) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND InQuantity > 0 AND TransactionDate >= @StartDate AND TransactionDate <= @EndDate), 0) AS Added,
            ISNULL((SELECT SUM(Credit) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND VoucherType = N'سند استهلاك' AND TransactionDate >= @StartDate AND TransactionDate <= @EndDate), 0) AS Depreciation
        FROM assetsAsset a JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
        LEFT JOIN BasicDefinitionObject fb ON fb.Oid = a.AssetsFund
        WHERE b.GCRecord IS NULL
            AND (@Fund1 = '-1' OR fb.SerialNo >= CAST(@Fund1 AS bigint)) AND (@Fund2 = '-1' OR fb.SerialNo <= CAST(@Fund2 AS bigint))
            AND (ISNULL(@Asset1, 0) = 0 OR b.SerialNo >= @Asset1) AND (ISNULL(@Asset2, 0) = 0 OR b.SerialNo <= @Asset2)
            AND EXISTS (SELECT * FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND TransactionDate <= @EndDate)) x
    LEFT JOIN AssetsBasicDeffinition c ON c.Oid = x.assetsClassification
    LEFT JOIN AssetsBasicDeffinition s ON s.Oid = x.assetsSubClassification
    LEFT JOIN AssetsBasicDeffinition g ON g.Oid = x.[Group]
    LEFT JOIN AssetsBasicDeffinition sg ON sg.Oid = x.SubGroup
    ORDER BY c.NativeName, s.NativeName, g.NativeName, sg.NativeName, x.Name
END
