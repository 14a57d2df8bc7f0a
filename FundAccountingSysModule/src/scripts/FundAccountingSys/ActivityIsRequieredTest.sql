CREATE OR ALTER VIEW ActivityIsRequieredTest
AS
-- The posted vouchers with a line on an account whose account type requires a Activity
-- (tblAccountType.ActivityField) but that carries none.
SELECT DISTINCT d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType
FROM tblDataBaseDetail d
INNER JOIN tblAccount a ON a.Oid = d.AccountID
INNER JOIN tblAccountType t ON t.Oid = a.tblAccountType
WHERE d.GCRecord IS NULL AND t.ActivityField = 1 AND d.ActivityID IS NULL
