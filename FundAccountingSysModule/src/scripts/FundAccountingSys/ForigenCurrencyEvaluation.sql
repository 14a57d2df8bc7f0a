CREATE OR ALTER VIEW ForigenCurrencyEvaluation
AS
-- The balances held in a currency other than the default one, per account, sub-account,
-- currency and fund: the ledger's debits less credits in the currency (Amount) and in local
-- value as posted (LocalAmount), that amount at the currency's rate today (CurrentLocalAmount)
-- and the revaluation difference (Diff).
SELECT tn.NativeName AS AccountTypeName, d.AccountID AS AccountId, an.NativeName AS AccountName,
    d.AccountRef, rn.NativeName AS AccountRefName, d.CurrencyID, cn.NativeName AS CurrencyName,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) AS Amount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END) AS LocalAmount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) * ISNULL(c.CurrencyRate, 0) AS CurrentLocalAmount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) * ISNULL(c.CurrencyRate, 0)
        - SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END) AS Diff,
    d.FundID, fn.NativeName AS FundName
FROM tblDataBaseDetail d
INNER JOIN tblCurrency c ON c.Oid = d.CurrencyID
INNER JOIN BasicDefinitionObject cn ON cn.Oid = c.Oid
INNER JOIN tblAccount a ON a.Oid = d.AccountID
INNER JOIN BasicDefinitionObject an ON an.Oid = a.Oid
LEFT JOIN BasicDefinitionObject tn ON tn.Oid = a.tblAccountType
LEFT JOIN BasicDefinitionObject rn ON rn.Oid = d.AccountRef
LEFT JOIN BasicDefinitionObject fn ON fn.Oid = d.FundID
WHERE d.GCRecord IS NULL AND ISNULL(c.isDefault, 0) = 0
GROUP BY tn.NativeName, d.AccountID, an.NativeName, d.AccountRef, rn.NativeName, d.CurrencyID, cn.NativeName, c.CurrencyRate, d.FundID, fn.NativeName
