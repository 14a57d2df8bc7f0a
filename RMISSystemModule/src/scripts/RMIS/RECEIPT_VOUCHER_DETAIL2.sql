CREATE OR ALTER PROCEDURE RECEIPT_VOUCHER_DETAIL2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @PaymentMethod uniqueidentifier,
    @CurrencyRate float,
    @ReceiptNo bigint,
    @BankAccount uniqueidentifier
AS
BEGIN
    -- A transfer line of out-patient receipt voucher @ReceiptNo, into bank account @BankAccount.
    DECLARE @Line uniqueidentifier = (SELECT TOP 1 l.Oid FROM RMISReceipVoucherD l JOIN RMISReceiptVoucherH h ON h.Oid = l.RMISReceiptVoucherH
        WHERE h.SerialNo = @ReceiptNo AND l.PaymentMethod = @PaymentMethod AND l.BankAccount = @BankAccount AND l.GCRecord IS NULL ORDER BY l.SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved3 @User, @Customer, @Amount, @Currency, @PaymentMethod, @CurrencyRate, @ReceiptNo, @VoucherType, @Line
END
