CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER4
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @ReceiptNo bigint,
    @SerialNo bigint,
    @CheckNo bigint,
    @CheckDate datetime,
    @CheckRef bigint
AS
BEGIN
    -- The out-patient receipt voucher @ReceiptNo pays a returned cheque's debit note @NoteNo, as a
    -- saved voucher does by the cheque route (RMISReceiptVoucherSaved2).
    DECLARE @Detail uniqueidentifier = (SELECT TOP 1 Oid FROM RMISDBDetail
        WHERE CustomerName = @Customer AND DocumentName = @DocumentName AND NoteNo = @NoteNo AND RevenueName = @Revenue
            AND TransactionType = 'D' AND checkRef = @CheckRef AND GCRecord IS NULL ORDER BY SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved2 @User, @Customer, @Amount, @Revenue, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @ReceiptNo, @SerialNo, @CheckNo, @CheckDate, @CheckRef, @VoucherType, @Detail
END
