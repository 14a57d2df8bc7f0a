CREATE OR ALTER PROCEDURE RMISTransferHospitalRevenueInvoices
    @User uniqueidentifier,
    @InvoiceType int
AS
BEGIN
    -- The hospital invoices of @InvoiceType not yet transferred go to the general ledger in one
    -- journal voucher: the in-patient invoices (1) of every user, the out-patient (2), members
    -- (3) and students (4) invoices of @User.
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Revenue Invoice' AND TranferStatus = 1 AND Invoice_Type = @InvoiceType
        AND (@InvoiceType = 1 OR CRUser = @User)
    EXEC RMISCreateJournalVoucher @User, @Serial, N'RMIS فواتير', 1
    UPDATE tblRMISRevenueInvoiceH SET TranferStatus = 2, LUDate = GETDATE(), LUUser = @User
    WHERE Oid IN (SELECT InvoiceOid FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Revenue Invoice')
END
