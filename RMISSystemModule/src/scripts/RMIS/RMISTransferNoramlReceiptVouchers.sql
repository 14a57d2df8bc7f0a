CREATE OR ALTER PROCEDURE RMISTransferNoramlReceiptVouchers
    @User uniqueidentifier,
    @Description nvarchar(100),
    @VoucherType int
AS
BEGIN
    -- The collection receipt vouchers (@VoucherType 0) the user saved and has not transferred go
    -- to the general ledger in one journal voucher; the vouchers become posted (status 1).
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Receipt Voucher' AND TranferStatus = 1 AND CRUser = @User AND VoucherType = @VoucherType
    EXEC RMISCreateJournalVoucher @User, @Serial, @Description, 1
    UPDATE RMISReceiptVoucherH SET tblConfRMISReceiptVoucherStatus = (SELECT Oid FROM tblConfRMISReceiptVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE SerialNo IN (SELECT NoteNo FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Receipt Voucher')
END
