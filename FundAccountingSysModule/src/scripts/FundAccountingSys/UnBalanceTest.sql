CREATE OR ALTER VIEW UnBalanceTest
AS
-- The posted vouchers whose two sides differ: per voucher of the ledger (serial, voucher name,
-- type) its debits less its credits, listed when the local amounts don't cancel.
SELECT d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) AS Amount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END) AS LocalAmount
FROM tblDataBaseDetail d
WHERE d.GCRecord IS NULL
GROUP BY d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType
HAVING ROUND(SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END), 3) <> 0
