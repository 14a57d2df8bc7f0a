CREATE OR ALTER PROCEDURE CreateAutoSalaryObligation @SalaryH uniqueidentifier
AS
BEGIN
    -- The obligation voucher of an approved salary run, as a new draft obligation of the
    -- accounting part (a negative serial below the lowest draft, status 0): one line per
    -- account, fund, cost center, activity and project of the run's lines with their total
    -- salary. The run is marked as having its obligation.
    SET NOCOUNT ON
    DECLARE @Month int, @O uniqueidentifier, @Serial int, @Type int, @Currency uniqueidentifier, @Rate float, @Total float, @Today datetime
    SELECT @Month = SalaryMonth, @Currency = Currency FROM EmployeeSalaryH
    WHERE Oid = @SalaryH AND Approved = 1 AND ISNULL(ObligationCreated, 0) = 0
    IF @Month IS NULL RETURN
    SELECT @Rate = ISNULL(NULLIF(CurrencyRate, 0), 1) FROM tblCurrency WHERE Oid = @Currency
    SET @Rate = ISNULL(@Rate, 1)
    SELECT @Total = ISNULL(SUM(TotalSalary), 0) FROM EmployeeSalaryD WHERE EmployeeSalaryH = @SalaryH AND GCRecord IS NULL
    SET @O = NEWID()
    SET @Today = CONVERT(datetime, CONVERT(date, GETDATE()))

    IF NOT EXISTS (SELECT * FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblObligationsH', 'FundAccountingSys.Module')
    SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    SELECT @Serial = ISNULL(MIN(h.PreviousSerialNo), 0) - 1 FROM tblObligationsH h JOIN tblNoteHeader n ON n.Oid = h.Oid WHERE n.GCRecord IS NULL
    IF @Serial = 0 SET @Serial = -1

    INSERT INTO tblNoteHeader (Oid, OptimisticLockField, ObjectType) VALUES (@O, 0, @Type)
    INSERT INTO tblObligationsH (Oid, SerialNo, PreviousSerialNo, DocDate, FinancialOperationDate, CreationDate, CreationForm, Automatic,
           IsPrinted, Description, ShortDescription, tblCurrency, CurrencyRate, AmountDrTotal, EQUDrTotal, tblSupplier, tblAccount,
           tblFund, tblConfObligationStatus, CRDate, LUDate)
    SELECT @O, @Serial, @Serial, GETDATE(), DATEADD(second, 86399, @Today), GETDATE(), 'EmployeeSalaryH', 1, 0,
           N'رواتب شهر ' + CONVERT(nvarchar(10), @Month), N'رواتب ' + CONVERT(nvarchar(10), @Month), @Currency, @Rate, @Total,
           @Total * @Rate, g.SupplierForSalary, g.AccountForSalary, g.FundForSalary,
           (SELECT TOP 1 Oid FROM tblConfObligationStatus WHERE SerialNo = 0 AND GCRecord IS NULL), GETDATE(), GETDATE()
    FROM (SELECT 1 AS One) one
    LEFT JOIN (SELECT TOP 1 SupplierForSalary, AccountForSalary, FundForSalary FROM GeneralSetting) g ON 1 = 1

    INSERT INTO tblObligationsD (Oid, tblObligationsH, SerialNo, LineDescription, DrAmount, DrEQUAmount, tblAccount, tblFund, tblCostCenter,
           tblActivity, tblProject, DrAccountName, DrFundName, DrCostCenterName, DrActivityName, DrProjectName, CRDate, LUDate,
           OptimisticLockField)
    SELECT NEWID(), @O, ROW_NUMBER() OVER (ORDER BY x.Account), N'رواتب شهر ' + CONVERT(nvarchar(10), @Month), x.Amount, x.Amount * @Rate,
           x.Account, x.Fund, x.CostCenter, x.Activity, x.Project,
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = x.Account),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = x.Fund),
           (SELECT CostCenterNativeName FROM tblCostCenter WHERE Oid = x.CostCenter),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = x.Activity),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = x.Project),
           GETDATE(), GETDATE(), 0
    FROM (SELECT Account, Fund, CostCenter, Activity, Project, SUM(TotalSalary) AS Amount FROM EmployeeSalaryD
          WHERE EmployeeSalaryH = @SalaryH AND GCRecord IS NULL GROUP BY Account, Fund, CostCenter, Activity, Project) x

    UPDATE EmployeeSalaryH SET ObligationCreated = 1 WHERE Oid = @SalaryH
END
