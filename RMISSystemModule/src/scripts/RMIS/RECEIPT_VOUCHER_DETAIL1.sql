CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER_DETAIL1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @PaymentMethod uniqueidentifier,
    @CurrencyRate float,
    @ReceiptNo bigint
AS
BEGIN
    -- A cash line of out-patient receipt voucher @ReceiptNo is debited as a saved voucher's
    -- payment line is (RMISReceiptVoucherSaved3), as an emergency receipt (type 5).
    DECLARE @Line uniqueidentifier = (SELECT TOP 1 l.Oid FROM RMISReceipVoucherD l JOIN RMISReceiptVoucherH h ON h.Oid = l.RMISReceiptVoucherH
        WHERE h.SerialNo = @ReceiptNo AND l.PaymentMethod = @PaymentMethod AND l.Amount = @Amount AND l.GCRecord IS NULL ORDER BY l.SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved3 @User, @Customer, @Amount, @Currency, @PaymentMethod, @CurrencyRate, @ReceiptNo, @VoucherType, @Line
END
