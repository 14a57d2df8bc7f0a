CREATE OR ALTER PROCEDURE RMISCancelCreditNote
    @SerialNo bigint,
    @PrevPayment float,
    @TotalAmount float,
    @InvoiceStatus int,
    @DocumentName nvarchar(100)
AS
BEGIN
    -- A cancelled credit note gives back what it paid of the debt line (entry @SerialNo of
    -- @DocumentName): the previous payment drops by the note's credit, and the debt is unpaid
    -- again when nothing is left of it, partly paid otherwise; its document follows.
    DECLARE @Paid float = @PrevPayment - @TotalAmount
    DECLARE @Status int = CASE WHEN @Paid <= 0 THEN 1 ELSE 2 END
    DECLARE @Customer uniqueidentifier, @Revenue uniqueidentifier, @NoteNo bigint
    SELECT TOP 1 @Customer = CustomerName, @Revenue = RevenueName, @NoteNo = NoteNo FROM RMISDBDetail
    WHERE SerialNo = @SerialNo AND DocumentName = @DocumentName AND TransactionType = 'D'
    UPDATE RMISDBDetail SET PrevPayment = CASE WHEN @Paid < 0 THEN 0 ELSE @Paid END, LUDate = GETDATE()
    WHERE SerialNo = @SerialNo AND DocumentName = @DocumentName AND TransactionType = 'D'
    EXEC RMISUpdateStatusByCreditNote @Status, @Customer, @Revenue, @DocumentName, @NoteNo, @SerialNo
END
