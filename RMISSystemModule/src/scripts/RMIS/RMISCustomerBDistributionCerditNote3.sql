CREATE OR ALTER PROCEDURE RMISCustomerBDistributionCerditNote3
    @User uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @CreditNo bigint,
    @Account uniqueidentifier,
    @Customer uniqueidentifier,
    @SerialNo bigint
AS
BEGIN
    -- The account line of such a credit note (the intermediate account) is debited as a saved
    -- credit note's line is, under the note's entry.
    EXEC RMISCreditNoteSaved2 @User, @Amount, @Currency, @CurrencyRate, @CreditNo, @Account, @Customer
END
