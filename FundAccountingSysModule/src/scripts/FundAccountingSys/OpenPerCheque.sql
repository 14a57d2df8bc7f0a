CREATE OR ALTER VIEW OpenPerCheque
AS
-- The posted vouchers whose cheque lines are not cleared yet (a clearing voucher sets Cleared),
-- not inverted, per voucher with the cheques' debits less credits.
SELECT d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) AS Amount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END) AS LocalAmount
FROM tblDataBaseDetail d
WHERE d.GCRecord IS NULL AND d.tblCheques IS NOT NULL AND ISNULL(d.Cleared, 0) = 0
    AND ISNULL(d.IsInverted, 0) = 0
GROUP BY d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType
