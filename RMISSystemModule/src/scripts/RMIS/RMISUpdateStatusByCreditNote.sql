CREATE OR ALTER PROCEDURE RMISUpdateStatusByCreditNote
    @InvoiceStatus int,
    @Customer uniqueidentifier,
    @Revenue uniqueidentifier,
    @DocumentName nvarchar(100),
    @NoteNo bigint,
    @SerialNo bigint
AS
BEGIN
    -- A receipt voucher or a credit note pays a debt line (the caller sets the line's own status
    -- and previous payment): the document the line comes from takes the same status.
    UPDATE RMISDBDetail SET InvoiceStatus = @InvoiceStatus, LUDate = GETDATE()
    WHERE SerialNo = @SerialNo AND NoteNo = @NoteNo AND DocumentName = @DocumentName
        AND CustomerName = @Customer AND RevenueName = @Revenue AND TransactionType = 'D'
    IF @DocumentName = 'Revenue Invoice'
        UPDATE tblRMISRevenueInvoiceH SET EnumProperty = @InvoiceStatus, LUDate = GETDATE()
        WHERE tblRMISCustomer = @Customer AND Oid IN (SELECT Oid FROM RMISDocHeader WHERE SerialNo = @NoteNo)
    ELSE IF @DocumentName = 'Openning Voucher'
        UPDATE RMIS_STARTING_NOTE_H SET InvoiceStatus = @InvoiceStatus, LUDate = GETDATE()
        WHERE SerialNo = @NoteNo AND CUSTOMER = @Customer
    ELSE IF @DocumentName = 'Debit Note'
        UPDATE tblRMISDebitNoteH SET InvoiceStatus = @InvoiceStatus, LUDate = GETDATE()
        WHERE SerialNo = @NoteNo AND tblRMISCustomer = @Customer
END
