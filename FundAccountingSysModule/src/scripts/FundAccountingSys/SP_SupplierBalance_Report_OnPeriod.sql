CREATE OR ALTER PROCEDURE SP_SupplierBalance_Report_OnPeriod
    @From DATETIME, @To DATE, @BalanceType INT, @Account INT, @FromFund INT, @ToFund INT, @SupplierCategory INT, @SupplierType INT,
    @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT, @currency INT, @SupplierNo INT, @CurrentPeriod BIGINT
AS
BEGIN
    -- Supplier balances for a period (SupplierBalanceReportOnPeriod, SupplierBalanceReport_Light):
    -- as SP_SupplierBalance_Report, with the balance before @From (PrevAmount), the movement from
    -- @From to @To (AmountBalance) and their sum (NetAmount); @SupplierNo (a serial number, 0 for
    -- all) picks one supplier, and the running period is shown on each row.
    SET NOCOUNT ON
    SELECT s.Oid AS Supplier, d.CurrencyID,
        SUM(CASE WHEN d.PostingDate >= @From THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS AmountBalance,
        SUM(CASE WHEN d.PostingDate < @From THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS PrevAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS NetAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmountBalance,
        sb.NativeName AS SupplierName, sb.SerialNo AS SupplierNo, d.FundID AS fund, f.NativeName AS fundName, a.NativeName AS Account,
        t.SerialNo AS AccountTypeSerialno, c.NativeName AS CurrencyName, cc.CurrencySign, CAST(@CurrentPeriod AS NVARCHAR(20)) AS Period
    FROM tblDataBaseDetail d
    JOIN tblSupplier s ON s.Oid = ISNULL(d.SupplierID, d.AccountRef)
    JOIN BasicDefinitionObject sb ON sb.Oid = s.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN tblAccount ta ON ta.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject t ON t.Oid = ta.tblAccountType
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    LEFT JOIN BasicDefinitionObject sc ON sc.Oid = s.tblSupplierCategory
    LEFT JOIN BasicDefinitionObject ct ON ct.Oid = s.tblCompanyType
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @To)
        AND (@ShowAllAccounts = 1 OR @Account = 0 OR a.SerialNo = @Account)
        AND (@ShowAllFunds = 1 OR @FromFund = 0 OR f.SerialNo BETWEEN @FromFund AND CASE WHEN @ToFund = 0 THEN @FromFund ELSE @ToFund END)
        AND (@SupplierCategory = 0 OR sc.SerialNo = @SupplierCategory)
        AND (@SupplierType = 0 OR ct.SerialNo = @SupplierType)
        AND (@currency = 0 OR c.SerialNo = @currency)
        AND (@SupplierNo = 0 OR sb.SerialNo = @SupplierNo)
    GROUP BY s.Oid, d.CurrencyID, sb.NativeName, sb.SerialNo, d.FundID, f.NativeName, a.NativeName, t.SerialNo, c.NativeName, cc.CurrencySign
    HAVING (@ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0)
        AND (@BalanceType = 0 OR (@BalanceType = 1 AND SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) > 0)
            OR (@BalanceType = 2 AND SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) < 0))
    ORDER BY sb.SerialNo
END
