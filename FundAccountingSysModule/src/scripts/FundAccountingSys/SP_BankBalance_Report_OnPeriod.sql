CREATE OR ALTER PROCEDURE SP_BankBalance_Report_OnPeriod
    @FromDate DATETIME, @ToDate DATE, @BankAccount NVARCHAR(50), @Fund INT, @ShowAllAccounts BIT, @ShowAllFunds BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT, @CurrentPeriod BIGINT
AS
BEGIN
    -- Bank balances for a period (BankBalanceReportOnPeriod): as SP_BankBalance_Report, with the
    -- balance before @FromDate (PrevAmount), the movement from @FromDate to @ToDate (Amount) and
    -- their sum (NetAmount). @BankAccount is the bank account's serial number as text ('' or
    -- '0' for all).
    SET NOCOUNT ON
    SELECT ba.Oid AS Bank, d.CurrencyID,
        SUM(CASE WHEN d.PostingDate >= @FromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS Amount,
        SUM(CASE WHEN d.PostingDate < @FromDate THEN (CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) ELSE 0 END) AS PrevAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS NetAmount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmount,
        b.NativeName AS BankName, d.FundID AS fund, f.NativeName AS FundName, a.NativeName AS Account, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN tblBankAccount ba ON d.AccountRef IN (ba.tblBankSubAccChecksUnderCollection, ba.tblBankSubAccCurrent, ba.tblBankSubAccDeferredPaymentchecks, ba.tblBankSubAccSaving,
        ba.tblBankSubDeposits, ba.tblBankSubExpenses, ba.tblBankSubAccOther, ba.tblBankSubSpecial)
    JOIN BasicDefinitionObject b ON b.Oid = ba.Oid
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND (@ShowAllAccounts = 1 OR ISNULL(@BankAccount, '') IN ('', '0') OR CAST(b.SerialNo AS NVARCHAR(50)) = @BankAccount)
        AND (@ShowAllFunds = 1 OR @Fund = 0 OR f.SerialNo = @Fund)
    GROUP BY ba.Oid, d.CurrencyID, b.NativeName, d.FundID, f.NativeName, a.NativeName, c.NativeName, cc.CurrencySign
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY b.NativeName
END
