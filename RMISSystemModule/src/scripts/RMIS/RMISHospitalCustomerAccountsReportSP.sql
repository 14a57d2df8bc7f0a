CREATE OR ALTER PROCEDURE RMISHospitalCustomerAccountsReportSP
    @Customer uniqueidentifier
AS
BEGIN
    -- The account statement of the hospital customer @Customer (HospitalCustomer): the debts
    -- charged to the customer (ToUser) and what paid or credited them (FromUser), each with its
    -- document, revenue and remarks; Balance is what the entry adds to the customer's debt.
    -- Cancelled entries are left out.
    SET NOCOUNT ON
    SELECT d.DocumentName2 AS Note, d.CustomerName AS CustomerOid, c.NativeName AS CustomerName,
        c.SerialNo AS CustomerNo, d.NoteDate, d.TotalAmount, d.CRUser, d.tblCurrency AS CurrencyOid,
        cu.NativeName AS CurrencyName, d.CurrencyRate,
        CASE WHEN d.TransactionType = 'C' THEN d.LocalTotalAmount ELSE 0 END AS FromUserLocalAmount,
        CASE WHEN d.TransactionType = 'D' THEN d.LocalTotalAmount ELSE 0 END AS ToUserLocalAmount,
        ISNULL(c.AreaName, '') + ' ' + ISNULL(c.StreetName, '') AS AddressName, r.NativeName AS RevenueName,
        a.BENEFICIARY_NAME_A AS BName, d.NoteNo,
        CASE WHEN d.TransactionType = 'D' THEN d.LocalTotalAmount ELSE -d.LocalTotalAmount END AS Balance, d.Remarks
    FROM RMISDBDetail d
        JOIN tblRMISCustomer c ON c.Oid = d.CustomerName
        LEFT JOIN tblRMISRevenue r ON r.Oid = d.RevenueName
        LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = d.AgreementNo
        LEFT JOIN BasicDefinitionObject cu ON cu.Oid = d.tblCurrency
    WHERE d.GCRecord IS NULL AND ISNULL(d.TranferStatus, 1) <> 4 AND d.DocumentName <> 'Cancellation Note'
        AND ((d.TransactionType = 'D' AND d.InvoiceStatus IS NOT NULL) OR (d.TransactionType = 'C' AND d.NoteOid IS NOT NULL))
        AND d.CustomerName = @Customer
    ORDER BY d.NoteDate, d.SerialNo
END
