CREATE OR ALTER PROCEDURE SP_OtherSubAccountBalance_Report
    @ToDate DATE, @OtherSubAccount NVARCHAR(50), @Fund INT, @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT
AS
BEGIN
    -- Other sub-account balances (OtherSubAccountBalanceReport): the posted ledger rows up to
    -- @ToDate referring to an other sub account (AccountRef), debit less credit, per sub account,
    -- currency, fund and ledger account. @OtherSubAccount is its serial number as text ('' or '0'
    -- for all), @Fund a fund serial number (0 for all).
    SET NOCOUNT ON
    SELECT x.Oid AS OtherAccount, d.CurrencyID,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS Amount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmount,
        b.NativeName AS SubAccountName, d.FundID AS fund, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign, f.NativeName AS FundName
    FROM tblDataBaseDetail d
    JOIN tblOtherSubAccount x ON x.Oid = d.AccountRef
    JOIN BasicDefinitionObject b ON b.Oid = x.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@ShowAllAccounts = 1 OR ISNULL(@OtherSubAccount, '') IN ('', '0') OR CAST(b.SerialNo AS NVARCHAR(50)) = @OtherSubAccount)
        AND (@ShowAllFunds = 1 OR @Fund = 0 OR f.SerialNo = @Fund)
    GROUP BY x.Oid, d.CurrencyID, b.NativeName, d.FundID, a.NativeName, c.NativeName, cc.CurrencySign, f.NativeName
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY b.NativeName
END
