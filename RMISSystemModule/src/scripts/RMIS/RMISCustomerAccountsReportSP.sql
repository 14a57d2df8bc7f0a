CREATE OR ALTER PROCEDURE RMISCustomerAccountsReportSP
    @StartDate datetime,
    @EndDate datetime,
    @Customer int,
    @Revenue int
AS
BEGIN
    -- A customer's account statement between two dates (customer and revenue by their numbers;
    -- either may be left out): the debts charged to the customer (ToUser) and what paid or
    -- credited them (FromUser), each with its document, revenue and agreement; Balance is what
    -- the entry adds to the customer's debt. Cancelled entries are left out.
    SELECT d.DocumentName2 AS Note, d.RevenueName AS RevenueOid, r.NativeName AS RevenueName,
        d.CustomerName AS CustomerOid, c.NativeName AS CustomerName, c.SerialNo AS CustomerNo,
        d.AgreementNo AS AgreementOid, a.AGREEMENT_ID AS AgreementNo, d.NoteDate, d.LocalTotalAmount, d.CRUser,
        d.tblCurrency AS CurrencyOid, cu.NativeName AS CurrencyName, d.CurrencyRate,
        CASE WHEN d.TransactionType = 'C' THEN d.TotalAmount ELSE 0 END AS FromUser,
        CASE WHEN d.TransactionType = 'D' THEN d.TotalAmount ELSE 0 END AS ToUser,
        ISNULL(c.AreaName, '') + ' ' + ISNULL(c.StreetName, '') AS AddressName,
        CASE WHEN ISNUMERIC(a.PRE_AGREEMENT_ID) = 1 THEN CAST(a.PRE_AGREEMENT_ID AS int) ELSE NULL END AS OldNo,
        a.BENEFICIARY_NAME_A AS BName, d.NoteNo, d.TotalAmount,
        CASE WHEN d.TransactionType = 'C' THEN d.LocalTotalAmount ELSE 0 END AS FromUserLocalAmount,
        CASE WHEN d.TransactionType = 'D' THEN d.LocalTotalAmount ELSE 0 END AS ToUserLocalAmount,
        CASE WHEN d.TransactionType = 'D' THEN d.LocalTotalAmount ELSE -d.LocalTotalAmount END AS Balance
    FROM RMISDBDetail d
        JOIN tblRMISCustomer c ON c.Oid = d.CustomerName
        LEFT JOIN tblRMISRevenue r ON r.Oid = d.RevenueName
        LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = d.AgreementNo
        LEFT JOIN BasicDefinitionObject cu ON cu.Oid = d.tblCurrency
    WHERE d.GCRecord IS NULL AND ISNULL(d.TranferStatus, 1) <> 4 AND d.DocumentName <> 'Cancellation Note'
        AND ((d.TransactionType = 'D' AND d.InvoiceStatus IS NOT NULL) OR (d.TransactionType = 'C' AND d.NoteOid IS NOT NULL))
        AND (@StartDate IS NULL OR d.NoteDate >= @StartDate) AND (@EndDate IS NULL OR d.NoteDate <= @EndDate)
        AND (@Customer IS NULL OR c.SerialNo = @Customer) AND (@Revenue IS NULL OR r.SerialNo = @Revenue)
    ORDER BY c.SerialNo, d.NoteDate, d.SerialNo
END
