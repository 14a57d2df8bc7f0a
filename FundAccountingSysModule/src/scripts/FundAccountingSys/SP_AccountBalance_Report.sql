CREATE OR ALTER PROCEDURE SP_AccountBalance_Report
    @To DATE, @Account INT,
    @AccountTypeFrom INT, @AccountTypeTo INT, @AccountclassificationFrom INT, @AccountclassificationTo INT,
    @AccountGroupFrom INT, @AccountGroupTo INT, @FundFrom INT, @FundTo INT, @ActivityFrom INT, @ActivityTo INT,
    @CostCenterFrom INT, @CostCenterTo INT, @ProjectFrom INT, @ProjectTo INT, @SectorFrom INT, @SectorTo INT,
    @FundSourceFrom INT, @FundSourceTo INT, @ShowAllAccounts BIT, @ShowZeroBalance BIT, @ShowLocalAmounts BIT
AS
BEGIN
    -- Account balance report (AccountBalance): the posted ledger rows up to @To, debit less credit,
    -- per account, currency and fund. The filters take serial numbers as the report's lookups
    -- give them: @Account 0 (or @ShowAllAccounts) is every account; a From of 0 is every value,
    -- a To of 0 the From value alone.
    SET NOCOUNT ON
    SELECT d.AccountID, d.CurrencyID,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.Amount ELSE -d.Amount END) AS Amount,
        SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) AS LocalAmount,
        a.NativeName AS AccountName, a.SerialNo AS AccountNo, d.FundID AS fund, f.NativeName AS fundName,
        t.NativeName AS AccountTypeName, t.SerialNo AS AccountTypeSerialno, k.NativeName AS AccountClassName, k.SerialNo AS AccountClassSerialno,
        g.NativeName AS AccountGroupName, g.SerialNo AS AccountGroupSerialno, c.NativeName AS CurrencyName, cc.CurrencySign
    FROM tblDataBaseDetail d
    JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    JOIN tblAccount ta ON ta.Oid = d.AccountID
    LEFT JOIN BasicDefinitionObject t ON t.Oid = ta.tblAccountType
    LEFT JOIN BasicDefinitionObject k ON k.Oid = ta.tblAccountClassification
    LEFT JOIN BasicDefinitionObject g ON g.Oid = ta.tblAccountGroup
    LEFT JOIN BasicDefinitionObject f ON f.Oid = d.FundID
    LEFT JOIN BasicDefinitionObject c ON c.Oid = d.CurrencyID
    LEFT JOIN tblCurrency cc ON cc.Oid = d.CurrencyID
    LEFT JOIN BasicDefinitionObject act ON act.Oid = d.ActivityID
    LEFT JOIN tblCostCenter cst ON cst.Oid = d.CostCenterID
    LEFT JOIN BasicDefinitionObject prj ON prj.Oid = d.ProjectID
    LEFT JOIN BasicDefinitionObject sec ON sec.Oid = d.SectorID
    LEFT JOIN BasicDefinitionObject fs ON fs.Oid = d.FundSourceID
    WHERE d.GCRecord IS NULL AND d.PostingDate < DATEADD(DAY, 1, @To)
        AND (@ShowAllAccounts = 1 OR @Account = 0 OR a.SerialNo = @Account)
        AND (@AccountTypeFrom = 0 OR t.SerialNo BETWEEN @AccountTypeFrom AND CASE WHEN @AccountTypeTo = 0 THEN @AccountTypeFrom ELSE @AccountTypeTo END)
        AND (@AccountclassificationFrom = 0 OR k.SerialNo BETWEEN @AccountclassificationFrom AND CASE WHEN @AccountclassificationTo = 0 THEN @AccountclassificationFrom ELSE @AccountclassificationTo END)
        AND (@AccountGroupFrom = 0 OR g.SerialNo BETWEEN @AccountGroupFrom AND CASE WHEN @AccountGroupTo = 0 THEN @AccountGroupFrom ELSE @AccountGroupTo END)
        AND (@FundFrom = 0 OR f.SerialNo BETWEEN @FundFrom AND CASE WHEN @FundTo = 0 THEN @FundFrom ELSE @FundTo END)
        AND (@ActivityFrom = 0 OR act.SerialNo BETWEEN @ActivityFrom AND CASE WHEN @ActivityTo = 0 THEN @ActivityFrom ELSE @ActivityTo END)
        AND (@CostCenterFrom = 0 OR cst.SerialNo BETWEEN @CostCenterFrom AND CASE WHEN @CostCenterTo = 0 THEN @CostCenterFrom ELSE @CostCenterTo END)
        AND (@ProjectFrom = 0 OR prj.SerialNo BETWEEN @ProjectFrom AND CASE WHEN @ProjectTo = 0 THEN @ProjectFrom ELSE @ProjectTo END)
        AND (@SectorFrom = 0 OR sec.SerialNo BETWEEN @SectorFrom AND CASE WHEN @SectorTo = 0 THEN @SectorFrom ELSE @SectorTo END)
        AND (@FundSourceFrom = 0 OR fs.SerialNo BETWEEN @FundSourceFrom AND CASE WHEN @FundSourceTo = 0 THEN @FundSourceFrom ELSE @FundSourceTo END)
    GROUP BY d.AccountID, d.CurrencyID, a.NativeName, a.SerialNo, d.FundID, f.NativeName, t.NativeName, t.SerialNo, k.NativeName, k.SerialNo, g.NativeName, g.SerialNo, c.NativeName, cc.CurrencySign
    HAVING @ShowZeroBalance = 1 OR SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END) <> 0
    ORDER BY a.SerialNo
END
