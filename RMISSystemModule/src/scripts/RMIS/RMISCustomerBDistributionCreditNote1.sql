CREATE OR ALTER PROCEDURE RMISCustomerBDistributionCreditNote1
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @NoteDate datetime,
    @InvoiceStatus int,
    @Revenue uniqueidentifier,
    @AgreementId int,
    @Currency uniqueidentifier,
    @CurrencyRate float,
    @NoteNo bigint,
    @DocumentName nvarchar(100),
    @CreditNo bigint,
    @Amount float,
    @SerialNo bigint
AS
BEGIN
    -- The credit note that takes a customer's debt (document @NoteNo, revenue @Revenue, agreement
    -- @AgreementId of that revenue) to another customer settles it as a saved credit note does.
    DECLARE @Detail uniqueidentifier = (SELECT TOP 1 d.Oid FROM RMISDBDetail d JOIN RMIS_AGREEMENTS a ON a.Oid = d.AgreementNo
        WHERE d.CustomerName = @Customer AND d.DocumentName = @DocumentName AND d.NoteNo = @NoteNo AND d.RevenueName = @Revenue
            AND d.TransactionType = 'D' AND a.AGREEMENT_ID = @AgreementId AND d.GCRecord IS NULL ORDER BY d.SerialNo)
    EXEC RMISCreditNoteSaved1 @User, @Customer, @NoteDate, @InvoiceStatus, @Revenue, @Currency, @CurrencyRate, @NoteNo, @DocumentName, @CreditNo, @Amount, @SerialNo, @Detail
END
