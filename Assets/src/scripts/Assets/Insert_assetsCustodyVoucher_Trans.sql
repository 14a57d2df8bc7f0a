CREATE OR ALTER TRIGGER Insert_assetsCustodyVoucher_Trans ON assetsCustodyVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    DECLARE @h uniqueidentifier, @no bigint, @user uniqueidentifier, @emp uniqueidentifier, @r uniqueidentifier
    SELECT @h = i.Oid, @no = i.SerialNo, @user = i.LUUser
    FROM inserted i JOIN deleted d ON d.Oid = i.Oid WHERE i.SerialNo > 0 AND d.SerialNo < 0
    IF @h IS NOT NULL
    BEGIN
        -- an asset of the voucher still held by an employee is returned from him first: one
        -- automatic, posted return voucher per employee lists his custodies of those assets
        WHILE EXISTS (SELECT * FROM assetsCustody c JOIN assetsCustodyVoucherD d ON d.Asset = c.assetsAsset AND d.GCRecord IS NULL
                      WHERE d.assetsCustodyVoucherH = @h AND c.EndCustodyDate IS NULL AND c.GCRecord IS NULL)
        BEGIN
            SELECT TOP 1 @emp = c.EmployeeCustody FROM assetsCustody c JOIN assetsCustodyVoucherD d ON d.Asset = c.assetsAsset AND d.GCRecord IS NULL
            WHERE d.assetsCustodyVoucherH = @h AND c.EndCustodyDate IS NULL AND c.GCRecord IS NULL
            SET @r = NEWID()
            INSERT INTO assetsReturnsCustodyVoucherH (Oid, SerialNo, PreviousSerialNo, assetsStatus, Employee, Automatic, UnderInvert, WaitingInvert, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
            SELECT @r, (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM assetsReturnsCustodyVoucherH),
                (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM assetsReturnsCustodyVoucherH WHERE PreviousSerialNo < 0),
                (SELECT TOP 1 Oid FROM assetsReturnsCustodyVoucherStatus WHERE MakePositive = 1 AND GCRecord IS NULL ORDER BY SerialNo),
                @emp, 1, 0, 0, GETDATE(), @user, GETDATE(), @user, 0
            INSERT INTO assetsReturnsCustodyVoucherD (Oid, assetsReturnsCustodyVoucherH, SerialNo, Asset, CustodyDate, Quantity, AvailableQuantity, CustodyNo, OptimisticLockField)
            SELECT NEWID(), @r, ROW_NUMBER() OVER (ORDER BY c.SerialNo), c.assetsAsset, c.CustodyDate, c.AssetQuantity, c.AssetQuantity, c.SerialNo, 0
            FROM assetsCustody c
            WHERE c.EmployeeCustody = @emp AND c.EndCustodyDate IS NULL AND c.GCRecord IS NULL
                AND c.assetsAsset IN (SELECT Asset FROM assetsCustodyVoucherD WHERE assetsCustodyVoucherH = @h AND GCRecord IS NULL)
            UPDATE c SET EndCustodyDate = GETDATE(), SelectedAssets = 1, ReturnsCustodyVoucherNo = r.SerialNo, LUDate = GETDATE(), LUUser = @user
            FROM assetsCustody c JOIN assetsReturnsCustodyVoucherD d ON d.CustodyNo = c.SerialNo JOIN assetsReturnsCustodyVoucherH r ON r.Oid = d.assetsReturnsCustodyVoucherH
            WHERE r.Oid = @r
        END
        -- each line hands its asset to the voucher's employee, in his department
        INSERT INTO assetsCustody (Oid, SerialNo, EmployeeCustody, Department, SubDepartment, CustodyDate, assetsAsset, NativeName, CustodyVoucherNo, ReturnsCustodyVoucherNo, SelectedAssets, AssetQuantity, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
        SELECT NEWID(), (SELECT ISNULL(MAX(SerialNo), 0) FROM assetsCustody) + ROW_NUMBER() OVER (ORDER BY d.SerialNo),
            h.Employee, e.Department, e.SubDepartment, d.CustodyDate, d.Asset, b.NativeName, @no, 0, 0, d.Quantity, GETDATE(), @user, GETDATE(), @user, 0
        FROM assetsCustodyVoucherH h JOIN assetsCustodyVoucherD d ON d.assetsCustodyVoucherH = h.Oid AND d.GCRecord IS NULL
        JOIN AssetsBasicDeffinition b ON b.Oid = d.Asset LEFT JOIN HrEmployee e ON e.Oid = h.Employee
        WHERE h.Oid = @h
    END
END
