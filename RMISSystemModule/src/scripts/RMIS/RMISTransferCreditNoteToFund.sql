CREATE OR ALTER PROCEDURE RMISTransferCreditNoteToFund
    @User uniqueidentifier,
    @CreditNo bigint
AS
BEGIN
    -- The entries of credit note @CreditNo not yet transferred go to the general ledger in one
    -- journal voucher; the note becomes posted (status 1).
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Credit Note' AND NoteNo = @CreditNo AND TranferStatus = 1
    EXEC RMISCreateJournalVoucher @User, @Serial, N'إشعار دائن', 1
    UPDATE tblRMISCreditNoteH SET tblConfRMISCreditNoteStatus = (SELECT Oid FROM tblConfRMISCreditNoteStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE SerialNo = @CreditNo
END
