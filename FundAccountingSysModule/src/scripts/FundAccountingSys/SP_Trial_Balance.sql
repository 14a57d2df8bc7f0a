CREATE OR ALTER PROCEDURE SP_Trial_Balance
    @fromdate DATETIME, @todate DATE, @fromfund INT, @tofund INT, @currency INT,
    @autocons INT, @revcons INT, @showfund BIT
AS
BEGIN
    -- Trial balance by fund (rptFundsBalance_Sheet, table SP_Balance_Fund): per account and
    -- account reference (and per fund when @showfund), the balance before @fromdate, the debits
    -- and credits from @fromdate to @todate and the balance after them. Amounts are local; a
    -- @currency serial number other than 0 takes only that currency's rows, in that currency.
    -- Funds by serial number, a From of 0 every fund, a To of 0 the From fund alone.
    SET NOCOUNT ON
    SELECT d.AccountID AS rAccountID, a.SerialNo AS AccountsSerialNo, a.NativeName AS AccountsNativeName,
        CASE WHEN @showfund = 1 THEN d.FundID END AS rFundId, CASE WHEN @showfund = 1 THEN f.SerialNo END AS FundSerialNo, CASE WHEN @showfund = 1 THEN f.NativeName END AS FundNativeName,
        r.SerialNo AS AccountRefSerialNo, r.NativeName AS AccountRefNativeName,
        g.SerialNo AS AccountGroupSerialNo, g.NativeName AS AccountGroupNativeName, t.SerialNo AS AccountTypeSerialNo, t.NativeName AS AccountTypeNativeName,
        k.SerialNo AS AccountClassSerialNo, k.NativeName AS AccountClassNativeName,
        SUM(CASE WHEN d.PostingDate < @fromdate THEN (CASE WHEN d.TransactionType = 'D' THEN 1 ELSE -1 END) * (CASE WHEN @currency = 0 THEN d.localAmount ELSE d.Amount END) ELSE 0 END) AS PrevAmount,
        SUM(CASE WHEN d.PostingDate >= @fromdate AND d.TransactionType = 'C' THEN (CASE WHEN @currency = 0 THEN d.localAmount ELSE d.Amount END) ELSE 0 END) AS Credit,
        SUM(CASE WHEN d.PostingDate >= @fromdate AND d.TransactionType = 'D' THEN (CASE WHEN @currency = 0 THEN d.localAmount ELSE d.Amount END) ELSE 0 END) AS Debit,
        SUM(CASE WHEN d.PostingDate >= @fromdate THEN (CASE WHEN d.TransactionType = 'D' THEN 1 ELSE -1 END) * (CASE WHEN @currency = 0 THEN d.localAmount ELSE d.Amount END) ELSE 0 END) AS Amount,
        SUM((CASE WHEN d.TransactionType = 'D' THEN 1 ELSE -1 END) * (CASE WHEN @currency = 0 THEN d.localAmount ELSE d.Amount END)) AS NetAmount,
        d.AccountRef AS rAccountRef,
        (SELECT COUNT(DISTINCT x.AccountRef) FROM tblDataBaseDetail x WHERE x.AccountID = d.AccountID AND x.GCRecord IS NULL AND x.PostingDate < DATEADD(DAY, 1, @todate)) AS NumberOfAccountRef
    FROM tblDataBaseDetail d
    JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    JOIN tblAccount ta ON ta.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject t ON t.Oid = ta.tblAccountType
    LEFT JOIN BasicDefinitionObject k ON k.Oid = ta.tblAccountClassification
    LEFT JOIN BasicDefinitionObject g ON g.Oid = ta.tblAccountGroup
    LEFT JOIN BasicDefinitionObject r ON r.Oid = d.AccountRef
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @todate)
        AND (@fromfund = 0 OR f.SerialNo BETWEEN @fromfund AND CASE WHEN @tofund = 0 THEN @fromfund ELSE @tofund END)
        AND (@currency = 0 OR c.SerialNo = @currency)
    GROUP BY d.AccountID, a.SerialNo, a.NativeName, CASE WHEN @showfund = 1 THEN d.FundID END, CASE WHEN @showfund = 1 THEN f.SerialNo END, CASE WHEN @showfund = 1 THEN f.NativeName END,
        r.SerialNo, r.NativeName, g.SerialNo, g.NativeName, t.SerialNo, t.NativeName, k.SerialNo, k.NativeName, d.AccountRef
    ORDER BY a.SerialNo, r.SerialNo
END
