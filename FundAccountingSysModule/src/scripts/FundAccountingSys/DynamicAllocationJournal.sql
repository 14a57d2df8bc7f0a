CREATE OR ALTER PROCEDURE DynamicAllocationJournal
    @AllocationJournal UNIQUEIDENTIFIER,
    @User UNIQUEIDENTIFIER
AS
BEGIN
    -- Create Obligation Voucher of an allocation journal (AllocationJournalController): a draft
    -- obligation voucher, as a new one starts (next negative number, status 0, default currency),
    -- owed on the setup's credit account and reference, with one debit line per expense line and
    -- per project line of the setup, at the amounts Calculate Allocation gave them.
    SET NOCOUNT ON
    DECLARE @Type INT, @Oid UNIQUEIDENTIFIER, @Serial BIGINT, @Status UNIQUEIDENTIFIER, @Currency UNIQUEIDENTIFIER, @Rate FLOAT
    DECLARE @Setup UNIQUEIDENTIFIER, @Date DATETIME, @Description NVARCHAR(4000), @Supplier UNIQUEIDENTIFIER, @Total FLOAT, @Now DATETIME, @Last BIGINT
    SET @Now = GETDATE()
    SELECT @Setup = AllocationSetup, @Date = ISNULL(AllocationJournalDate, @Now), @Description = Description FROM AllocationJournal WHERE Oid = @AllocationJournal
    IF @Setup IS NULL RETURN

    SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    IF @Type IS NULL
    BEGIN
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblObligationsH', 'FundAccountingSys.Module')
        SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblObligationsH'
    END
    SELECT @Serial = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblObligationsH
    IF @Serial >= 0 SET @Serial = -1
    SELECT @Status = Oid FROM tblConfObligationStatus WHERE SerialNo = 0 AND GCRecord IS NULL
    SELECT @Currency = c.Oid, @Rate = c.CurrencyRate FROM tblCurrency c JOIN BasicDefinitionObject b ON b.Oid = c.Oid WHERE c.isDefault = 1 AND b.GCRecord IS NULL
    SELECT @Supplier = s.Oid FROM tblSupplier s JOIN AllocationJournalSetUp u ON u.AccountRef = s.Oid WHERE u.Oid = @Setup
    SELECT @Total = ISNULL(SUM(Amount), 0) FROM AllocationJournalExpensesDebit WHERE AllocationJournalSetUp = @Setup AND GCRecord IS NULL
    SELECT @Total = @Total + ISNULL(SUM(Amount), 0) FROM AllocationJournalProjectDebit WHERE AllocationJournalSetUp = @Setup AND GCRecord IS NULL
    SET @Oid = NEWID()

    INSERT INTO tblNoteHeader (Oid, ObjectType, OptimisticLockField) VALUES (@Oid, @Type, 0)
    INSERT INTO tblObligationsH (Oid, SerialNo, PreviousSerialNo, DocDate, FinancialOperationDate, tblCurrency, CurrencyRate, tblAccount, tblSupplier, SupplierName, tblFund, Description, ShortDescription,
        AmountDrTotal, EQUDrTotal, tblConfObligationStatus, CRUser, CRDate, LUUser, LUDate, CreationUser, CreationDate, CreationForm, FirstSaveFlag, IsPrinted, Automatic, UnderInvert, WaitingInvert)
    SELECT @Oid, @Serial, @Serial, @Date, DATEADD(SECOND, 86399, CAST(CAST(@Date AS DATE) AS DATETIME)), @Currency, @Rate, u.AccountC, @Supplier, (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = u.AccountRef), u.Fund, @Description, u.NativeName,
        @Total, @Total * @Rate, @Status, @User, @Now, @User, @Now, (SELECT UserName FROM SecuritySystemUser WHERE Oid = @User), @Now, 'AllocationJournal', 1, 0, 0, 0, 0
    FROM AllocationJournalSetUp u WHERE u.Oid = @Setup

    INSERT INTO tblObligationsD (Oid, tblObligationsH, SerialNo, tblAccount, tblFund, tblCostCenter, tblActivity, DrAmount, DrEQUAmount, LineDescription, CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
    SELECT NEWID(), @Oid, e.SerialNo, e.Account, e.Fund, e.CostCenter, e.Activity, e.Amount, e.Amount * @Rate, @Description, @User, @Now, @User, @Now, 0
    FROM AllocationJournalExpensesDebit e WHERE e.AllocationJournalSetUp = @Setup AND e.GCRecord IS NULL
    SELECT @Last = ISNULL(MAX(SerialNo), 0) FROM tblObligationsD WHERE tblObligationsH = @Oid
    INSERT INTO tblObligationsD (Oid, tblObligationsH, SerialNo, tblAccount, tblFund, tblCostCenter, tblProject, DrAmount, DrEQUAmount, LineDescription, CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
    SELECT NEWID(), @Oid, @Last + p.SerialNo, p.Account, p.Fund, p.CostCenter, p.Project, p.Amount, p.Amount * @Rate, @Description, @User, @Now, @User, @Now, 0
    FROM AllocationJournalProjectDebit p WHERE p.AllocationJournalSetUp = @Setup AND p.GCRecord IS NULL

    UPDATE AllocationJournal SET ObligationVOucher = @Oid WHERE Oid = @AllocationJournal
END
