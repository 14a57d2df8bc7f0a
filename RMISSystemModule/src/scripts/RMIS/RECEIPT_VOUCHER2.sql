CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @NoteDate datetime,
    @InvoiceStatus int,
    @Amount float,
    @Revenue uniqueidentifier,
    @Agreement uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint
AS
BEGIN
    -- The same for a debt of a revenue with no sub-revenues, under an agreement.
    DECLARE @None uniqueidentifier = NULL
    EXEC RECEIPT_VOUCHER1 @User, @Customer, @NoteDate, @InvoiceStatus, @Amount, @Revenue, @Agreement, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @ReceiptNo, @SerialNo, @None, @None
END
