CREATE OR ALTER PROCEDURE CalculatingDepreciationSP @Oid uniqueidentifier AS
BEGIN
    SET NOCOUNT ON
    DECLARE @date datetime, @from bigint, @to bigint, @user uniqueidentifier
    SELECT @date = ISNULL(h.DateCalculation, GETDATE()), @user = h.LUUser, @from = f.SerialNo, @to = t.SerialNo
    FROM assetsDepreciationVoucherH h LEFT JOIN AssetsBasicDeffinition f ON f.Oid = h.FromAssetNo LEFT JOIN AssetsBasicDeffinition t ON t.Oid = h.ToAssetNo
    WHERE h.Oid = @Oid

    -- a calculation replaces the voucher's lines
    DELETE FROM assetsDepreciationVoucherItem WHERE assetsDepreciationVoucherD IN (SELECT Oid FROM assetsDepreciationVoucherD WHERE assetsDepreciationVoucherH = @Oid)
    DELETE FROM assetsDepreciationVoucherD WHERE assetsDepreciationVoucherH = @Oid

    -- each asset of the range still held is depreciated at its yearly rate for the days since its
    -- last depreciation (or its first movement), on the cost of the units its last movement holds,
    -- and no further than that cost
    DROP TABLE IF EXISTS #dep
    CREATE TABLE #dep (Asset uniqueidentifier, SerialNo bigint, Rate float, Cum float, Quantity float, UnitValue float, Book float,
        VoucherDate datetime, VoucherNo bigint, VoucherType nvarchar(100), StartDate datetime, LastDate datetime, Days int, Dep float)
    INSERT INTO #dep (Asset, SerialNo, Rate, Cum, Quantity, UnitValue, Book, VoucherDate, VoucherNo, VoucherType, StartDate, LastDate)
    SELECT a.Oid, b.SerialNo, a.DepreciationRate, a.CumulativeDepreciation, t.Quantity, t.ExpectedCost, t.Quantity * t.ExpectedCost,
        t.TransactionDate, t.VoucherNo, t.VoucherType,
        (SELECT MIN(TransactionDate) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL),
        ISNULL((SELECT MAX(TransactionDate) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL AND VoucherType = N'سند استهلاك'),
            (SELECT MIN(TransactionDate) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL))
    FROM assetsAsset a JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
    JOIN assetsAssetsTransaction t ON t.AssetsAsset = a.Oid AND t.GCRecord IS NULL
        AND t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = a.Oid AND GCRecord IS NULL)
    WHERE b.GCRecord IS NULL AND t.Quantity > 0 AND (@from IS NULL OR b.SerialNo >= @from) AND (@to IS NULL OR b.SerialNo <= @to)
    UPDATE #dep SET Days = DATEDIFF(day, LastDate, @date)
    UPDATE #dep SET Dep = ROUND(Book * Rate / 100 * Days / 365, 3)
    UPDATE #dep SET Dep = Book - Cum WHERE Dep > Book - Cum

    INSERT INTO assetsDepreciationVoucherD (Oid, assetsDepreciationVoucherH, SerialNo, Asset, DepreciationRate, OldCumulativeDepreciation, TotalDepreciationOfPeriod, NewCumulativeDepreciation, BookAssetValue, NetAssetValue, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @Oid, ROW_NUMBER() OVER (ORDER BY SerialNo), Asset, Rate, Cum, Dep, Cum + Dep, Book, Book - Cum - Dep, GETDATE(), @user, GETDATE(), @user, 0
    FROM #dep WHERE Dep > 0
    INSERT INTO assetsDepreciationVoucherItem (Oid, assetsDepreciationVoucherD, SerialNo, DepreciationStartDate, BookValue, Quantity, UnitValue, DateOfLastCalculated, DaysNumber, DepreciationOfPeriod, CreationDate, OldCumulativeDepreciation, DepreciationRate, VoucherDate, VoucherNo, VoucherType, OptimisticLockField)
    SELECT NEWID(), d.Oid, (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsDepreciationVoucherItem) + ROW_NUMBER() OVER (ORDER BY x.SerialNo),
        x.StartDate, x.Book, x.Quantity, x.UnitValue, x.LastDate, x.Days, x.Dep, GETDATE(), x.Cum, x.Rate, x.VoucherDate, x.VoucherNo, x.VoucherType, 0
    FROM #dep x JOIN assetsDepreciationVoucherD d ON d.Asset = x.Asset AND d.assetsDepreciationVoucherH = @Oid
    UPDATE assetsDepreciationVoucherH SET DateOfLastCalculated = (SELECT MIN(LastDate) FROM #dep WHERE Dep > 0) WHERE Oid = @Oid
    DROP TABLE #dep
END
