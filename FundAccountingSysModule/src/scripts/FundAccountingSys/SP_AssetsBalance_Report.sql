CREATE OR ALTER PROCEDURE SP_AssetsBalance_Report
    @fromDate DATE, @ToDate DATE, @FromFund INT, @ToFund INT, @FromAccount INT, @ToAccount INT
AS
BEGIN
    -- Asset balances (AssetBalance): the posted ledger rows of each asset (AssetID), debit less
    -- credit in local amounts, per asset, account and fund: before @fromDate (opening), from
    -- @fromDate to @ToDate (period) and up to @ToDate (balance). Funds and accounts by serial
    -- number, a From of 0 for all, a To of 0 the From value alone.
    SET NOCOUNT ON
    SELECT s.SerialNo AS AssetSerialNo, s.AssetNativeName AS AssetName, a.NativeName AS Account, f.NativeName AS Fund,
        ty.AssetNativeName AS AssetType, gr.AssetGroupNativeName AS AssetGroup,
        SUM(CASE WHEN d.PostingDate < @fromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) ELSE 0 END) AS LocalAmountBalanceOpenning,
        SUM(CASE WHEN d.PostingDate >= @fromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) ELSE 0 END) AS LocalAmountBalanceOnPeriod,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmountBalance
    FROM tblDataBaseDetail d
    JOIN tblAsset s ON s.Oid = d.AssetID
    LEFT JOIN tblAssetType ty ON ty.Oid = s.tblAssetType
    LEFT JOIN tblAssetGroup gr ON gr.Oid = s.tblAssetGroup
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@FromFund = 0 OR f.SerialNo BETWEEN @FromFund AND CASE WHEN @ToFund = 0 THEN @FromFund ELSE @ToFund END)
        AND (@FromAccount = 0 OR a.SerialNo BETWEEN @FromAccount AND CASE WHEN @ToAccount = 0 THEN @FromAccount ELSE @ToAccount END)
    GROUP BY s.SerialNo, s.AssetNativeName, a.NativeName, f.NativeName, ty.AssetNativeName, gr.AssetGroupNativeName
    ORDER BY s.SerialNo
END
