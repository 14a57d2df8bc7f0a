CREATE OR ALTER PROCEDURE SP_CashBoxBalance_Report_OnPeriod
    @FromDate DATETIME, @ToDate DATE, @CashBoxAccount NVARCHAR(50), @FromFund INT, @ToFund INT, @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT, @CurrentPeriod BIGINT
AS
BEGIN
    -- Cash box balances for a period (CashBoxBalanceOnPeriod): as SP_CashBoxBalance_Report, with
    -- the balance before @FromDate (PrevAmount), the movement from @FromDate to @ToDate
    -- (AmountBalance) and their sum (NetAmount). @CashBoxAccount is the cash box's serial number
    -- as text ('' or '0' for all).
    SET NOCOUNT ON
    SELECT x.Oid AS CashBox, d.CurrencyID,
        SUM(CASE WHEN d.PostingDate >= @FromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS AmountBalance,
        SUM(CASE WHEN d.PostingDate < @FromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS PrevAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS NetAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmountBalance,
        b.NativeName AS CashBoxName, d.FundID AS fund, f.NativeName AS FundName, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN tblCashBox x ON x.Oid = d.AccountRef
    JOIN BasicDefinitionObject b ON b.Oid = x.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@ShowAllAccounts = 1 OR ISNULL(@CashBoxAccount, '') IN ('', '0') OR CAST(b.SerialNo AS NVARCHAR(50)) = @CashBoxAccount)
        AND (@ShowAllFunds = 1 OR @FromFund = 0 OR f.SerialNo BETWEEN @FromFund AND CASE WHEN @ToFund = 0 THEN @FromFund ELSE @ToFund END)
    GROUP BY x.Oid, d.CurrencyID, b.NativeName, d.FundID, f.NativeName, a.NativeName, c.NativeName, cc.CurrencySign
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY b.NativeName
END
