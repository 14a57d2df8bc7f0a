CREATE OR ALTER VIEW CostCenterIsRequieredTest
AS
-- The posted vouchers with a line on an account whose account type requires a CostCenter
-- (tblAccountType.CostCenterFieldProperty) but that carries none.
SELECT DISTINCT d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType
FROM tblDataBaseDetail d
INNER JOIN tblAccount a ON a.Oid = d.AccountID
INNER JOIN tblAccountType t ON t.Oid = a.tblAccountType
WHERE d.GCRecord IS NULL AND t.CostCenterFieldProperty = 1 AND d.CostCenterID IS NULL
