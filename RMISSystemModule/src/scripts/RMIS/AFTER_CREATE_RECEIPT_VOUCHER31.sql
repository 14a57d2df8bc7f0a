CREATE OR ALTER PROCEDURE AFTER_CREATE_RECEIPT_VOUCHER31
    @User uniqueidentifier,
    @ReceiptDate datetime,
    @Amount float,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @ReceiptNo bigint,
    @LocalAmount float,
    @PaymentMethod uniqueidentifier,
    @CheckNo bigint,
    @CheckDate datetime,
    @BankNo uniqueidentifier,
    @AccountNo bigint,
    @ReceiptNo2 bigint,
    @Customer uniqueidentifier
AS
BEGIN
    -- The same for a cheque line with no branch.
    DECLARE @Line uniqueidentifier = (SELECT TOP 1 l.Oid FROM RMISReceipVoucherD l JOIN RMISReceiptVoucherH h ON h.Oid = l.RMISReceiptVoucherH
        WHERE h.SerialNo = @ReceiptNo AND l.PaymentMethod = @PaymentMethod AND l.CheckNo = @CheckNo AND l.GCRecord IS NULL ORDER BY l.SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved3 @User, @Customer, @Amount, @Currency, @PaymentMethod, @CurrencyRate, @ReceiptNo, @VoucherType, @Line
END
