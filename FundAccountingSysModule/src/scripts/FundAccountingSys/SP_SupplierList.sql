CREATE OR ALTER PROCEDURE SP_SupplierList
AS
BEGIN
    -- The suppliers a supplier statement can be asked for (lookup of SupplierBalanceReportOnPeriod
    -- and SupplierBalanceReport_Light): serial number, name and fund of each live supplier.
    SET NOCOUNT ON
    SELECT b.SerialNo, b.NativeName, f.NativeName AS FundName
    FROM tblSupplier s JOIN BasicDefinitionObject b ON b.Oid = s.Oid
    LEFT JOIN BasicDefinitionObject f ON f.Oid = s.tblFund
    WHERE b.GCRecord IS NULL
    ORDER BY b.SerialNo
END
