CREATE OR ALTER VIEW Payment_LinkTest
AS
-- Each ledger line a payment voucher is linked to (the payments' documents), with the
-- payment's serial and period (year) beside the line's, so links across periods or lines left
-- unapplied or untreated can be seen.
SELECT p.SerialNo AS PaymentSerialNo, YEAR(p.FinancialOperationDate) AS PaymentPeriod,
    ISNULL(d.IsInverted, 0) AS IsInverted, ISNULL(d.Treated, 0) AS Treated, ISNULL(d.Applied, 0) AS Applied,
    d.SerialNo AS DBSerial, d.VoucherName AS DBVoucher, d.JVoucherType, YEAR(d.PostingDate) AS DBPeriod,
    d.PostingDate, d.AccountID AS AccountId, d.AccountRef, d.Oid AS DBOid
FROM tblPaymentHtblPaymentHs_tblDataBaseDetailtblDataBaseDetails l
INNER JOIN tblPaymentH p ON p.Oid = l.tblPaymentHs
INNER JOIN tblDataBaseDetail d ON d.Oid = l.tblDataBaseDetails
WHERE l.GCRecord IS NULL AND d.GCRecord IS NULL
