CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER1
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
    @SerialNo bigint,
    @SubRevenue uniqueidentifier,
    @SubSubRevenue uniqueidentifier
AS
BEGIN
    -- The out-patient receipt voucher @ReceiptNo pays the patient's debt of document @NoteNo
    -- (revenue with sub-revenues and an agreement): credited as a saved voucher's line is
    -- (RMISReceiptVoucherSaved1), as an emergency receipt (type 5).
    DECLARE @Detail uniqueidentifier = (SELECT TOP 1 Oid FROM RMISDBDetail
        WHERE CustomerName = @Customer AND DocumentName = @DocumentName AND NoteNo = @NoteNo AND RevenueName = @Revenue
            AND TransactionType = 'D' AND GCRecord IS NULL AND (@SubRevenue IS NULL OR SubRevenue = @SubRevenue)
        ORDER BY SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved1 @User, @Customer, @Amount, @Revenue, @Detail, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @ReceiptNo, @SerialNo, @VoucherType
END
