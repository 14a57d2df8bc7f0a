CREATE OR ALTER TRIGGER Insert_assetsReturnsCustodyVoucher_Trans ON assetsReturnsCustodyVoucherH AFTER UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- a posted return ends the employee's custodies its lines name (by custody number, or for a
    -- line without one, his open custody of the line's asset)
    UPDATE c SET EndCustodyDate = GETDATE(), SelectedAssets = 1, ReturnsCustodyVoucherNo = i.SerialNo, LUDate = GETDATE(), LUUser = i.LUUser
    FROM assetsCustody c JOIN assetsReturnsCustodyVoucherD d ON d.GCRecord IS NULL
        AND (d.CustodyNo = c.SerialNo OR (ISNULL(d.CustodyNo, 0) = 0 AND d.Asset = c.assetsAsset))
    JOIN inserted i ON i.Oid = d.assetsReturnsCustodyVoucherH JOIN deleted o ON o.Oid = i.Oid
    WHERE i.SerialNo > 0 AND o.SerialNo < 0 AND c.EmployeeCustody = i.Employee AND c.EndCustodyDate IS NULL AND c.GCRecord IS NULL
END
