CREATE OR ALTER PROCEDURE RMISReceiptVoucherReportSPC
    @SerialNo int
AS
BEGIN
    -- The printed receipt voucher @SerialNo: one row per note it pays (the RMISDBDetail lines
    -- linked to it), with the note, revenue, customer, what the voucher pays of it in the note's
    -- currency and in local value, the revenue's total value and the care bill and patient of a
    -- hospital note, beside the voucher's first payment line (method, cheque).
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
        d.AmountToPaid * d.CurrencyRate AS localTotalAmount, d.TransactionType,
        d.CAREBILLNO AS CareBillNo, pt.NativeName AS PatientName
    FROM RMISReceiptVoucherH h
    INNER JOIN RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails l ON l.RMISReceiptVoucherHs = h.Oid AND l.GCRecord IS NULL
    INNER JOIN RMISDBDetail d ON d.Oid = l.RMISDBDetails AND d.GCRecord IS NULL
    LEFT JOIN tblRMISRevenue r ON r.Oid = d.RevenueName
    LEFT JOIN tblRMISCustomer c ON c.Oid = d.CustomerName
    LEFT JOIN tblRMISCustomer pt ON pt.Oid = d.PATIENT_NAME
    LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = d.AgreementNo
    LEFT JOIN SecuritySystemUser u ON u.Oid = h.CRUser
    LEFT JOIN BasicDefinitionObject cn ON cn.Oid = d.tblCurrency
    WHERE h.SerialNo = @SerialNo AND h.GCRecord IS NULL
END
