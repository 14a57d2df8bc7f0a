CREATE OR ALTER PROCEDURE RMISTransferDebitNoteToFund
    @User uniqueidentifier,
    @DebitNo bigint,
    @Remarks nvarchar(100)
AS
BEGIN
    -- The entries of debit note @DebitNo not yet transferred go to the general ledger in one
    -- journal voucher described by the note's remarks; the note becomes posted (status 1).
    DECLARE @Description nvarchar(100) = ISNULL(@Remarks, N'إشعار مدين')
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Debit Note' AND NoteNo = @DebitNo AND TranferStatus = 1
    EXEC RMISCreateJournalVoucher @User, @Serial, @Description, 1
    UPDATE tblRMISDebitNoteH SET tblConfRMISDebitNoteStatus = (SELECT Oid FROM tblConfRMISDebitNoteStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE SerialNo = @DebitNo
END
