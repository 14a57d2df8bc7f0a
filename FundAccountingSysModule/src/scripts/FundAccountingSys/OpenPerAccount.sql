CREATE OR ALTER VIEW OpenPerAccount
AS
-- The posted vouchers that still leave a sub-account (supplier, customer...) open: their ledger
-- lines on an AccountRef that no payment or clearing has applied yet (Applied Is Null, not
-- inverted, not automatic, as the payment's available documents read them), per voucher with
-- their debits less credits.
SELECT d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.Amount, 0) ELSE -ISNULL(d.Amount, 0) END) AS Amount,
    SUM(CASE WHEN d.TransactionType = 'D' THEN ISNULL(d.localAmount, 0) ELSE -ISNULL(d.localAmount, 0) END) AS LocalAmount
FROM tblDataBaseDetail d
WHERE d.GCRecord IS NULL AND d.AccountRef IS NOT NULL AND d.Applied IS NULL
    AND ISNULL(d.IsInverted, 0) = 0 AND d.Automatic IS NULL
GROUP BY d.SerialNo, d.VoucherName, d.VoucherForigenName, d.JVoucherType
