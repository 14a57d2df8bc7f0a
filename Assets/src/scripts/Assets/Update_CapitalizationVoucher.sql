CREATE OR ALTER TRIGGER Update_CapitalizationVoucher ON assetsCapitalizationVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every status the voucher takes is kept in its history, with the user who saved it
    INSERT INTO assetsCapitalizationVoucherDocStatus (Oid, assetsCapitalizationVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.assetsStatus, i.assetsStatus, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.assetsStatus IS NOT NULL AND (d.assetsStatus IS NULL OR d.assetsStatus <> i.assetsStatus)

    -- a voucher that takes its positive serial is posted: its journal voucher debits each asset's
    -- fixed assets account and credits the assets clearing account of the settings
    DECLARE @h uniqueidentifier, @no bigint, @user uniqueidentifier, @date datetime, @jv uniqueidentifier
    SELECT @h = i.Oid, @no = i.SerialNo, @user = i.LUUser, @date = ISNULL(i.FinancialDate, GETDATE())
    FROM inserted i JOIN deleted d ON d.Oid = i.Oid WHERE i.SerialNo > 0 AND d.SerialNo < 0
    IF @h IS NOT NULL
    BEGIN
        SET @jv = NEWID()
        IF NOT EXISTS (SELECT * FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH')
            INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblJournalVoucherH', 'FundAccountingSys.Module')
        INSERT INTO tblNoteHeader (Oid, OptimisticLockField, ObjectType)
        SELECT @jv, 0, OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'
        -- the journal voucher is automatic, so it cannot be edited in the journal vouchers; it is
        -- entered audited with a draft number and PostGLDocs posts it (its number, its posted status
        -- and history, its lines in the ledger)
        INSERT INTO tblJournalVoucherH (Oid, SerialNo, PreviousSerialNo, Description, FinancialOperationDate, JournalVoucheDate, LocalDrTotal, LocalCrTotal, CRDate, CRUser, LUDate, LUUser, tblJVoucherType, tblConfJournalVoucherStatus, Automatic, FirstSaveFlag, IsPrinted, UnderInvert, WaitingInvert)
        SELECT @jv, (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH WHERE PreviousSerialNo < 0),
            (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH WHERE PreviousSerialNo < 0),
            N'سند رسملة رقم ' + CAST(@no AS nvarchar(20)), @date, @date, 0, 0, GETDATE(), @user, GETDATE(), @user,
            (SELECT TOP 1 t.Oid FROM tblJVoucherType t JOIN BasicDefinitionObject b ON b.Oid = t.Oid WHERE b.SerialNo = 1),
            (SELECT TOP 1 Oid FROM tblConfJournalVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL), 1, 1, 0, 0, 0
        INSERT INTO tblJournalVoucherD (Oid, tblJournalVoucherH, SerialNo, tblAccount, transactionType, Amount, CurrencyRate, LocalDrAmount, LocalCrAmount, tblCurrency, tblFund, tblCostCenter, tblActivity, tblProject, tblFundSource, tblSector, LineDescription, CRDate, CRUser, LUDate, LUUser, SelectedAssets, OptimisticLockField)
        SELECT NEWID(), @jv, ROW_NUMBER() OVER (ORDER BY x.n, x.Line), x.Account, CASE WHEN x.Dr > 0 THEN 0 ELSE 1 END, ROUND(x.Dr + x.Cr, 3), 1, ROUND(x.Dr, 3), ROUND(x.Cr, 3),
            (SELECT TOP 1 Oid FROM tblCurrency WHERE isDefault = 1), x.Fund, x.CostCenter, x.Activity, x.Project, x.FundSource, x.Sector, x.Line, GETDATE(), @user, GETDATE(), @user, 0, 0
        FROM (
            SELECT 1 AS n, a.AccountFixedAssets AS Account, d.EquivalentAmount AS Dr, 0 AS Cr, a.AssetsFund AS Fund, a.AssetsCostCenter AS CostCenter, a.AssetsActivity AS Activity, a.AssetsProject AS Project, a.AssetsFundSource AS FundSource, a.AssetsSector AS Sector, b.NativeName AS Line
            FROM assetsCapitalizationVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsCapitalizationVoucherH = @h AND d.GCRecord IS NULL
            UNION ALL
            SELECT 2 AS n, (SELECT TOP 1 AssetsMediatorFixedAssetsAccount FROM assetsSettings WHERE GCRecord IS NULL ORDER BY SerialNo) AS Account, 0 AS Dr, d.EquivalentAmount AS Cr, a.AssetsFund AS Fund, a.AssetsCostCenter AS CostCenter, a.AssetsActivity AS Activity, a.AssetsProject AS Project, a.AssetsFundSource AS FundSource, a.AssetsSector AS Sector, b.NativeName AS Line
            FROM assetsCapitalizationVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsCapitalizationVoucherH = @h AND d.GCRecord IS NULL
        ) x
        WHERE ROUND(x.Dr + x.Cr, 3) <> 0
        UPDATE tblJournalVoucherH SET LocalDrTotal = (SELECT ROUND(SUM(LocalDrAmount), 3) FROM tblJournalVoucherD WHERE tblJournalVoucherH = @jv),
            LocalCrTotal = (SELECT ROUND(SUM(LocalCrAmount), 3) FROM tblJournalVoucherD WHERE tblJournalVoucherH = @jv)
        WHERE Oid = @jv
        EXEC PostGLDocs @jv, N'Journal'
        UPDATE assetsCapitalizationVoucherH SET JournalNo = @jv WHERE Oid = @h
    END
END
