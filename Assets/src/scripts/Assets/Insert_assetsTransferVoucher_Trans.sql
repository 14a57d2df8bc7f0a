CREATE OR ALTER TRIGGER Insert_assetsTransferVoucher_Trans ON assetsTransferVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- a posted transfer records the move of each asset and gives the asset its new place, holder, accounts and fund.
    -- Each movement carries the quantity held after it, the average unit cost and the book value
    -- on from the asset's last movement (t), which the voucher lines read as the asset's state.
    INSERT INTO assetsAssetsTransaction (Oid, AssetsAsset, SerialNo, VoucherNo, VoucherType, TransactionDate, Currency, CurrencyRate, UnitPrice, Amount, EQUAmount, InQuantity, OutQuantity, Quantity, ExpectedCost, Debit, Credit, BalanceOfBookValue, OptimisticLockField)
    SELECT NEWID(), d.Asset, (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsAssetsTransaction) + ROW_NUMBER() OVER (ORDER BY d.SerialNo),
        i.SerialNo, N'سند نقل وتعديل', ISNULL(i.FinancialDate, GETDATE()),
        (SELECT TOP 1 Oid FROM tblCurrency WHERE isDefault = 1), 1, 0, d.BookValue, d.BookValue,
        0, 0, ISNULL(t.Quantity, 0), ISNULL(t.ExpectedCost, 0),
        0, 0, ISNULL(t.BalanceOfBookValue, 0), 0
    FROM inserted i JOIN deleted o ON o.Oid = i.Oid
    JOIN assetsTransferVoucherD d ON d.assetsTransferVoucherH = i.Oid AND d.GCRecord IS NULL
    LEFT JOIN assetsAssetsTransaction t ON t.AssetsAsset = d.Asset AND t.GCRecord IS NULL
        AND t.SerialNo = (SELECT MAX(SerialNo) FROM assetsAssetsTransaction WHERE AssetsAsset = d.Asset AND GCRecord IS NULL)
    WHERE i.SerialNo > 0 AND o.SerialNo < 0

    UPDATE a SET Department = d.Department, SubDepartment = d.SubDepartment, Employee = d.Employee,
        AccountFixedAssets = d.AccountFixedAssets, AccountAccumulatedDepreciation = d.AccountAccumulatedDepreciation, AssetsFund = d.AssetsFund,
        AssetsCostCenter = d.AssetCostCenter, AssetsActivity = d.AssetActivity, AssetsProject = d.AssetProject, AssetsSector = d.AssetSector,
        BuildingNo = d.BuildingNo, UnitNo = d.UnitNo, Parcel = d.Parcel, Plot = d.Plot, Street = d.Street, Floor = d.Floor, Room = d.Room, Area = d.Area
    FROM assetsAsset a JOIN assetsTransferVoucherD d ON d.Asset = a.Oid AND d.GCRecord IS NULL
    JOIN inserted i ON i.Oid = d.assetsTransferVoucherH JOIN deleted o ON o.Oid = i.Oid
    WHERE i.SerialNo > 0 AND o.SerialNo < 0
END
