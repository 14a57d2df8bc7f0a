CREATE OR ALTER PROCEDURE RMISTransferRevenueInvoices
    @User uniqueidentifier,
    @Description nvarchar(100),
    @InvoiceType int
AS
BEGIN
    -- The accepted invoices of @InvoiceType (0 collection, 5 prepaid) the user has not
    -- transferred go to the general ledger in one journal voucher: the collection invoices of the
    -- periodic revenues only, as the action counts them (the others are settled by their receipt).
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Revenue Invoice' AND TranferStatus = 1 AND CRUser = @User AND Invoice_Type = @InvoiceType
        AND (@InvoiceType <> 0 OR RevenueName IN (SELECT Oid FROM tblRMISRevenue WHERE Revenue_Status = 1 OR Revenue_Status = 2))
    EXEC RMISCreateJournalVoucher @User, @Serial, @Description, 1
    UPDATE tblRMISRevenueInvoiceH SET TranferStatus = 2, LUDate = GETDATE(), LUUser = @User
    WHERE Oid IN (SELECT InvoiceOid FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Revenue Invoice')
END
