CREATE OR ALTER PROCEDURE InsertPrePayedRV2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @PaymentMethod uniqueidentifier,
    @Rate float,
    @ReceiptNo bigint,
    @ReceiptDate datetime,
    @Creator uniqueidentifier
AS
BEGIN
    -- The payment line of receipt voucher @ReceiptNo (InsertPrePayedRV1): the amount received at
    -- the prepaid system's cashier (@Creator), debited to that cashier's cash account as a saved
    -- receipt voucher's payment line is (RMISReceiptVoucherSaved3).
    DECLARE @Line uniqueidentifier = NEWID()
    INSERT INTO RMISReceipVoucherD (Oid, SerialNo, RMISReceiptVoucherH, PaymentMethod, Currency, CurrencyRate, Amount, LocalCrAmount,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT TOP 1 @Line, 1, Oid, @PaymentMethod, @Currency, @Rate, @Amount, @Amount * @Rate, @ReceiptDate, @User, GETDATE(), @User, 0
    FROM RMISReceiptVoucherH WHERE SerialNo = @ReceiptNo AND Customer = @Customer AND GCRecord IS NULL
    EXEC RMISReceiptVoucherSaved3 @Creator, @Customer, @Amount, @Currency, @PaymentMethod, @Rate, @ReceiptNo, 1, @Line
END
