CREATE OR ALTER PROCEDURE RMISTransferPrePayedReceiptVouchers
    @User uniqueidentifier,
    @Description nvarchar(100),
    @Kind int
AS
BEGIN
    -- The prepaid-system receipt vouchers (types 1 charge and 2 debts) the user has not
    -- transferred go to the general ledger in one journal voucher; the vouchers become posted.
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Receipt Voucher' AND TranferStatus = 1 AND CRUser = @User AND (VoucherType = 1 OR VoucherType = 2)
    EXEC RMISCreateJournalVoucher @User, @Serial, @Description, 1
    UPDATE RMISReceiptVoucherH SET tblConfRMISReceiptVoucherStatus = (SELECT Oid FROM tblConfRMISReceiptVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE SerialNo IN (SELECT NoteNo FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Receipt Voucher')
END
