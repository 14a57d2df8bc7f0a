CREATE OR ALTER PROCEDURE SP_BankBalance_Report
    @ToDate DATE, @BankAccount INT, @Fund INT, @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT
AS
BEGIN
    -- Bank balances (BankBalanceReport): the posted ledger rows up to @ToDate referring to a sub
    -- account of a bank account (AccountRef = one of its tblBankSub* accounts), debit less
    -- credit, per bank account, currency, fund and ledger account. @BankAccount and @Fund are
    -- serial numbers (0, or the Show All flags, for all).
    SET NOCOUNT ON
    SELECT ba.Oid AS Bank, d.CurrencyID,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS Amount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmount,
        b.NativeName AS BankName, d.FundID AS fund, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN tblBankAccount ba ON d.AccountRef IN (ba.tblBankSubAccChecksUnderCollection, ba.tblBankSubAccCurrent, ba.tblBankSubAccDeferredPaymentchecks, ba.tblBankSubAccSaving,
        ba.tblBankSubDeposits, ba.tblBankSubExpenses, ba.tblBankSubAccOther, ba.tblBankSubSpecial)
    JOIN BasicDefinitionObject b ON b.Oid = ba.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@ShowAllAccounts = 1 OR @BankAccount = 0 OR b.SerialNo = @BankAccount)
        AND (@ShowAllFunds = 1 OR @Fund = 0 OR f.SerialNo = @Fund)
    GROUP BY ba.Oid, d.CurrencyID, b.NativeName, d.FundID, a.NativeName, c.NativeName, cc.CurrencySign
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY b.NativeName
END
