CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER3
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @NoteDate datetime,
    @InvoiceStatus int,
    @Amount float,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint
AS
BEGIN
    -- The same for a debt under no agreement.
    DECLARE @None uniqueidentifier = NULL
    EXEC RECEIPT_VOUCHER1 @User, @Customer, @NoteDate, @InvoiceStatus, @Amount, @Revenue, @None, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @ReceiptNo, @SerialNo, @None, @None
END
