CREATE OR ALTER PROCEDURE RMISReceiptVoucherReportSPD
    @SerialNo int
AS
BEGIN
    -- The printed receipt voucher @SerialNo (RVReport): one row per note it pays (the RMISDBDetail
    -- lines linked to it), with the note, revenue, the voucher's customer, what the voucher pays of
    -- the note in its currency and in local value and the revenue's total value, beside the
    -- voucher's first payment line (method, cheque).
    SET NOCOUNT ON
    SELECT d.DocumentName + ' ' + CAST(d.NoteNo AS NVARCHAR(20)) AS Note, r.NativeName AS RevenueName,
        c.NativeName AS CustomerName, a.AGREEMENT_ID AS OldAgreementNo, h.CRDate, u.UserName AS CRUser,
        cn.NativeName AS CurrencyName, d.CurrencyRate, d.AmountToPaid AS TotalAmount,
        ISNULL(d.RevenueTotalValue, d.TotalAmount) AS RevenueTotalAmount, h.SerialNo AS ReceiptNo,
        (SELECT TOP 1 pm.NativeName FROM RMISReceipVoucherD p INNER JOIN BasicDefinitionObject pm ON pm.Oid = p.PaymentMethod
            WHERE p.RMISReceiptVoucherH = h.Oid AND p.GCRecord IS NULL ORDER BY p.SerialNo) AS PaymentMethod,
        (SELECT TOP 1 p.CheckNo FROM RMISReceipVoucherD p
            WHERE p.RMISReceiptVoucherH = h.Oid AND p.GCRecord IS NULL ORDER BY p.SerialNo) AS chequeNo,
        (SELECT TOP 1 p.CheckDate FROM RMISReceipVoucherD p
            WHERE p.RMISReceiptVoucherH = h.Oid AND p.GCRecord IS NULL ORDER BY p.SerialNo) AS chequeDate,
        d.AmountToPaid * d.CurrencyRate AS localTotalAmount, d.TransactionType
    FROM RMISReceiptVoucherH h
    INNER JOIN RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails l ON l.RMISReceiptVoucherHs = h.Oid AND l.GCRecord IS NULL
    INNER JOIN RMISDBDetail d ON d.Oid = l.RMISDBDetails AND d.GCRecord IS NULL
    LEFT JOIN tblRMISRevenue r ON r.Oid = d.RevenueName
    LEFT JOIN tblRMISCustomer c ON c.Oid = h.Customer
    LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = d.AgreementNo
    LEFT JOIN SecuritySystemUser u ON u.Oid = h.CRUser
    LEFT JOIN BasicDefinitionObject cn ON cn.Oid = d.tblCurrency
    WHERE h.SerialNo = @SerialNo AND h.GCRecord IS NULL
END
