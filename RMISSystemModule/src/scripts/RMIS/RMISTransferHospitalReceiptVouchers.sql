CREATE OR ALTER PROCEDURE RMISTransferHospitalReceiptVouchers
    @User uniqueidentifier,
    @Description nvarchar(100),
    @VoucherType int,
    @TransferUser uniqueidentifier = NULL
AS
BEGIN
    -- The hospital receipt vouchers of @VoucherType (5 emergency, 6 members, 7 students) that
    -- @User received and has not transferred go to the general ledger in one journal voucher,
    -- made by @TransferUser when another user transfers a cashier's vouchers.
    DECLARE @By uniqueidentifier = ISNULL(@TransferUser, @User)
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @By
    WHERE DocumentName = 'Receipt Voucher' AND TranferStatus = 1 AND CRUser = @User AND VoucherType = @VoucherType
    EXEC RMISCreateJournalVoucher @By, @Serial, @Description, 1
    UPDATE RMISReceiptVoucherH SET tblConfRMISReceiptVoucherStatus = (SELECT Oid FROM tblConfRMISReceiptVoucherStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @By
    WHERE SerialNo IN (SELECT NoteNo FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Receipt Voucher')
END
