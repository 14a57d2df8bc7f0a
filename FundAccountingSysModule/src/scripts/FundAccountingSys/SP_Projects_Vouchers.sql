CREATE OR ALTER PROCEDURE SP_Projects_Vouchers
    @fromdate DATETIME, @todate DATE, @fromfund INT, @tofund INT, @fromProject INT, @toProject INT,
    @fromaccount INT, @toaccount INT, @fromcurrency INT, @tocurrency INT
AS
BEGIN
    -- Vouchers of projects (rptprojects_vouchers): each posted ledger row charged to a project
    -- from @fromdate to @todate, with its account, fund and voucher, its debit or credit, and the
    -- balance of its project and account before @fromdate (PrevAmnt). Funds, projects, accounts
    -- and currencies by serial number, a From of 0 for all, a To of 0 the From value alone.
    SET NOCOUNT ON
    SELECT d.AccountID AS rAccountID, a.SerialNo AS AccountsSerialNo, a.NativeName AS AccountsNativeName,
        d.FundID AS rFundId, f.SerialNo AS FundSerialNo, f.NativeName AS FundNativeName,
        d.ProjectID, p.SerialNo AS ProjectSerialNo, p.NativeName AS ProjectNativeName,
        d.SerialNo AS VoucherSerialNo, d.VoucherName,
        CASE WHEN d.TransactionType = 'C' THEN d.localAmount ELSE 0 END AS Credit,
        CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE 0 END AS Debit,
        d.Amount, d.localAmount, d.PostingDate, cc.CurrencySign,
        CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END AS NetAmount,
        ISNULL((SELECT SUM(CASE WHEN x.TransactionType = 'D' THEN x.localAmount ELSE -x.localAmount END) FROM tblDataBaseDetail x
            WHERE x.GCRecord IS NULL AND x.ProjectID = d.ProjectID AND x.AccountID = d.AccountID AND x.PostingDate < @fromdate), 0) AS PrevAmnt,
        ISNULL(d.LineDescription, d.Description) AS Descript
    FROM tblDataBaseDetail d
    JOIN BasicDefinitionObject p ON p.Oid = d.ProjectID
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    WHERE d.GCRecord IS NULL AND d.PostingDate >= @fromdate AND d.PostingDate < DATEADD(DAY, 1, @todate)
        AND (@fromfund = 0 OR f.SerialNo BETWEEN @fromfund AND CASE WHEN @tofund = 0 THEN @fromfund ELSE @tofund END)
        AND (@fromProject = 0 OR p.SerialNo BETWEEN @fromProject AND CASE WHEN @toProject = 0 THEN @fromProject ELSE @toProject END)
        AND (@fromaccount = 0 OR a.SerialNo BETWEEN @fromaccount AND CASE WHEN @toaccount = 0 THEN @fromaccount ELSE @toaccount END)
        AND (@fromcurrency = 0 OR c.SerialNo BETWEEN @fromcurrency AND CASE WHEN @tocurrency = 0 THEN @fromcurrency ELSE @tocurrency END)
    ORDER BY p.SerialNo, a.SerialNo, d.PostingDate, d.SerialNo
END
