CREATE OR ALTER TRIGGER Update_TransferVoucher ON assetsTransferVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every status the voucher takes is kept in its history, with the user who saved it
    INSERT INTO assetsTransferVoucherDocStatus (Oid, assetsTransferVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.assetsStatus, i.assetsStatus, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.assetsStatus IS NOT NULL AND (d.assetsStatus IS NULL OR d.assetsStatus <> i.assetsStatus)

    -- a voucher that takes its positive serial is posted: the lines that move an asset to another
    -- fund or fixed assets account move its book value and accumulated depreciation there in a
    -- journal voucher, whose number the voucher keeps
    DECLARE @h uniqueidentifier, @no bigint, @user uniqueidentifier, @date datetime, @jv uniqueidentifier
    SELECT @h = i.Oid, @no = i.SerialNo, @user = i.LUUser, @date = ISNULL(i.FinancialDate, GETDATE())
    FROM inserted i JOIN deleted d ON d.Oid = i.Oid WHERE i.SerialNo > 0 AND d.SerialNo < 0
    IF @h IS NOT NULL AND EXISTS (SELECT * FROM assetsTransferVoucherD d WHERE d.assetsTransferVoucherH = @h AND d.GCRecord IS NULL AND (d.AssetsFund <> d.OldAssetsFund OR d.AccountFixedAssets <> d.OldAccountFixedAssets))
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
            N'سند نقل وتعديل رقم ' + CAST(@no AS nvarchar(20)), @date, @date, 0, 0, GETDATE(), @user, GETDATE(), @user,
            (SELECT TOP 1 t.Oid FROM tblJVoucherType t JOIN BasicDefinitionObject b ON b.Oid = t.Oid WHERE b.SerialNo = 1),
            (SELECT TOP 1 Oid FROM tblConfJournalVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL), 1, 1, 0, 0, 0
        INSERT INTO tblJournalVoucherD (Oid, tblJournalVoucherH, SerialNo, tblAccount, transactionType, Amount, CurrencyRate, LocalDrAmount, LocalCrAmount, tblCurrency, tblFund, tblCostCenter, tblActivity, tblProject, tblFundSource, tblSector, LineDescription, CRDate, CRUser, LUDate, LUUser, SelectedAssets, OptimisticLockField)
        SELECT NEWID(), @jv, ROW_NUMBER() OVER (ORDER BY x.n, x.Line), x.Account, CASE WHEN x.Dr > 0 THEN 0 ELSE 1 END, ROUND(x.Dr + x.Cr, 3), 1, ROUND(x.Dr, 3), ROUND(x.Cr, 3),
            (SELECT TOP 1 Oid FROM tblCurrency WHERE isDefault = 1), x.Fund, x.CostCenter, x.Activity, x.Project, x.FundSource, x.Sector, x.Line, GETDATE(), @user, GETDATE(), @user, 0, 0
        FROM (
            SELECT 1 AS n, d.AccountFixedAssets AS Account, ROUND(d.BookValue, 3) AS Dr, 0 AS Cr, d.AssetsFund AS Fund, d.AssetCostCenter AS CostCenter, d.AssetActivity AS Activity, d.AssetProject AS Project, a.AssetsFundSource AS FundSource, d.AssetSector AS Sector, b.NativeName AS Line
            FROM assetsTransferVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsTransferVoucherH = @h AND d.GCRecord IS NULL AND (d.AssetsFund <> d.OldAssetsFund OR d.AccountFixedAssets <> d.OldAccountFixedAssets)
            UNION ALL
            SELECT 2 AS n, d.OldAccountFixedAssets AS Account, 0 AS Dr, ROUND(d.BookValue, 3) AS Cr, d.OldAssetsFund AS Fund, d.OldAssetCostCenter AS CostCenter, d.OldAssetActivity AS Activity, d.OldAssetProject AS Project, a.AssetsFundSource AS FundSource, d.OldAssetSector AS Sector, b.NativeName AS Line
            FROM assetsTransferVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsTransferVoucherH = @h AND d.GCRecord IS NULL AND (d.AssetsFund <> d.OldAssetsFund OR d.AccountFixedAssets <> d.OldAccountFixedAssets)
            UNION ALL
            SELECT 3 AS n, d.OldAccountAccumulatedDepreciation AS Account, ROUND(d.CumulativeDepreciation, 3) AS Dr, 0 AS Cr, d.OldAssetsFund AS Fund, d.OldAssetCostCenter AS CostCenter, d.OldAssetActivity AS Activity, d.OldAssetProject AS Project, a.AssetsFundSource AS FundSource, d.OldAssetSector AS Sector, b.NativeName AS Line
            FROM assetsTransferVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsTransferVoucherH = @h AND d.GCRecord IS NULL AND (d.AssetsFund <> d.OldAssetsFund OR d.AccountFixedAssets <> d.OldAccountFixedAssets)
            UNION ALL
            SELECT 4 AS n, d.AccountAccumulatedDepreciation AS Account, 0 AS Dr, ROUND(d.CumulativeDepreciation, 3) AS Cr, d.AssetsFund AS Fund, d.AssetCostCenter AS CostCenter, d.AssetActivity AS Activity, d.AssetProject AS Project, a.AssetsFundSource AS FundSource, d.AssetSector AS Sector, b.NativeName AS Line
            FROM assetsTransferVoucherD d JOIN assetsAsset a ON a.Oid = d.Asset JOIN AssetsBasicDeffinition b ON b.Oid = a.Oid
            WHERE d.assetsTransferVoucherH = @h AND d.GCRecord IS NULL AND (d.AssetsFund <> d.OldAssetsFund OR d.AccountFixedAssets <> d.OldAccountFixedAssets)
        ) x
        WHERE ROUND(x.Dr + x.Cr, 3) <> 0
        UPDATE tblJournalVoucherH SET LocalDrTotal = (SELECT ROUND(SUM(LocalDrAmount), 3) FROM tblJournalVoucherD WHERE tblJournalVoucherH = @jv),
            LocalCrTotal = (SELECT ROUND(SUM(LocalCrAmount), 3) FROM tblJournalVoucherD WHERE tblJournalVoucherH = @jv)
        WHERE Oid = @jv
        EXEC PostGLDocs @jv, N'Journal'
        UPDATE assetsTransferVoucherH SET JournalNo = @jv, JournalVoucherNo = (SELECT SerialNo FROM tblJournalVoucherH WHERE Oid = @jv) WHERE Oid = @h
    END
END
