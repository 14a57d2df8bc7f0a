CREATE OR ALTER PROCEDURE SP_CashBoxBalance_Report
    @ToDate DATE, @CashBoxAccount INT, @FromFund INT, @ToFund INT, @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT
AS
BEGIN
    -- Cash box balances (CashBoxBalance): the posted ledger rows up to @ToDate referring to a cash
    -- box (AccountRef), debit less credit, per cash box, currency, fund and ledger account. The
    -- cash box and the fund range are serial numbers (0, or the Show All flags, for all; a To
    -- fund of 0 is the From fund alone).
    SET NOCOUNT ON
    SELECT x.Oid AS CashBox, d.CurrencyID,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS AmountBalance,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmountBalance,
        b.NativeName AS CashBoxName, d.FundID AS fund, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN tblCashBox x ON x.Oid = d.AccountRef
    JOIN BasicDefinitionObject b ON b.Oid = x.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@ShowAllAccounts = 1 OR @CashBoxAccount = 0 OR b.SerialNo = @CashBoxAccount)
        AND (@ShowAllFunds = 1 OR @FromFund = 0 OR f.SerialNo BETWEEN @FromFund AND CASE WHEN @ToFund = 0 THEN @FromFund ELSE @ToFund END)
    GROUP BY x.Oid, d.CurrencyID, b.NativeName, d.FundID, a.NativeName, c.NativeName, cc.CurrencySign
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY b.NativeName
END
