CREATE OR ALTER PROCEDURE RMISCustomerBDistributionCreditNote2
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @NoteDate datetime,
    @InvoiceStatus int,
    @Revenue uniqueidentifier,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @CreditNo bigint,
    @Amount float,
    @SerialNo bigint
AS
BEGIN
    -- The same for a debt under no agreement.
    DECLARE @Detail uniqueidentifier = (SELECT TOP 1 Oid FROM RMISDBDetail
        WHERE CustomerName = @Customer AND DocumentName = @DocumentName AND NoteNo = @NoteNo AND RevenueName = @Revenue
            AND TransactionType = 'D' AND GCRecord IS NULL ORDER BY SerialNo)
    EXEC RMISCreditNoteSaved1 @User, @Customer, @NoteDate, @InvoiceStatus, @Revenue, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @CreditNo, @Amount, @SerialNo, @Detail
END
