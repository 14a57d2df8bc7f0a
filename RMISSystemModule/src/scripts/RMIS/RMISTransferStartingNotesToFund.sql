CREATE OR ALTER PROCEDURE RMISTransferStartingNotesToFund
    @User uniqueidentifier
AS
BEGIN
    -- The locked opening notes go to the general ledger in one opening journal voucher (voucher
    -- type 0) and become posted (status 2). Two result sets: the number of notes transferred, then
    -- the journal voucher's number, or 1 when there was nothing to transfer.
    DECLARE @Serial bigint = (SELECT ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH)
    IF @Serial = 0 SET @Serial = -1
    UPDATE RMISDBDetail SET TranferStatus = 2, FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
    WHERE DocumentName = 'Openning Voucher' AND TranferStatus = 1
        AND NoteOid IN (SELECT Oid FROM RMIS_STARTING_NOTE_H WHERE tblConfRMISStartingNoteStatus = (SELECT Oid FROM tblConfRMISStartingNoteStatus WHERE SerialNo = 1 AND GCRecord IS NULL))
    DECLARE @Notes int = (SELECT COUNT(DISTINCT NoteOid) FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Openning Voucher')
    EXEC RMISCreateJournalVoucher @User, @Serial, N'سندات افتتاحية RMIS', 0
    UPDATE RMIS_STARTING_NOTE_H SET tblConfRMISStartingNoteStatus = (SELECT Oid FROM tblConfRMISStartingNoteStatus WHERE SerialNo = 2 AND GCRecord IS NULL),
        LUDate = GETDATE(), LUUser = @User
    WHERE Oid IN (SELECT NoteOid FROM RMISDBDetail WHERE FundJVoucherNo = @Serial AND DocumentName = 'Openning Voucher')
    SELECT @Notes AS Notes
    SELECT CASE WHEN @Notes = 0 THEN 1 ELSE @Serial END AS JournalVoucherNo
END
