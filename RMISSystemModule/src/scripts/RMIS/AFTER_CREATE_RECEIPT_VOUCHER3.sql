CREATE OR ALTER PROCEDURE AFTER_CREATE_RECEIPT_VOUCHER3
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
    @BankBranch uniqueidentifier,
    @AccountNo bigint,
    @ReceiptNo2 bigint,
    @Customer uniqueidentifier
AS
BEGIN
    -- A cheque line (drawn on bank @BankNo, branch @BankBranch) of out-patient receipt voucher
    -- @ReceiptNo is debited as a saved voucher's payment line is, with its cheque.
    DECLARE @Line uniqueidentifier = (SELECT TOP 1 l.Oid FROM RMISReceipVoucherD l JOIN RMISReceiptVoucherH h ON h.Oid = l.RMISReceiptVoucherH
        WHERE h.SerialNo = @ReceiptNo AND l.PaymentMethod = @PaymentMethod AND l.CheckNo = @CheckNo AND l.GCRecord IS NULL ORDER BY l.SerialNo)
    DECLARE @VoucherType int = 5
    EXEC RMISReceiptVoucherSaved3 @User, @Customer, @Amount, @Currency, @PaymentMethod, @CurrencyRate, @ReceiptNo, @VoucherType, @Line
END
