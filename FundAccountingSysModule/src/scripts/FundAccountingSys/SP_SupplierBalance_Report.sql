CREATE OR ALTER PROCEDURE SP_SupplierBalance_Report
    @To DATE, @BalanceType INT, @Account INT, @FromFund INT, @ToFund INT, @SupplierCategory INT, @SupplierType INT,
    @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT, @currency INT
AS
BEGIN
    -- Supplier balances (SupplierBalanceReport): the posted ledger rows of each supplier (its
    -- SupplierID or AccountRef) up to @To, debit less credit, per supplier, currency, fund and
    -- account. @BalanceType 1 keeps the debit balances, 2 the credit ones, 0 both; the account,
    -- fund range, category, company type and currency are serial numbers, 0 for all.
    SET NOCOUNT ON
    SELECT s.Oid AS Supplier, d.CurrencyID,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS AmountBalance,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmountBalance,
        sb.NativeName AS SupplierName, d.FundID AS fund, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN tblSupplier s ON s.Oid = ISNULL(d.SupplierID, d.AccountRef)
    JOIN BasicDefinitionObject sb ON sb.Oid = s.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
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
    GROUP BY s.Oid, d.CurrencyID, sb.NativeName, d.FundID, a.NativeName, c.NativeName, cc.CurrencySign
    HAVING (@ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0)
        AND (@BalanceType = 0 OR (@BalanceType = 1 AND SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) > 0)
            OR (@BalanceType = 2 AND SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) < 0))
    ORDER BY sb.NativeName
END
