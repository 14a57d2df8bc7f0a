CREATE OR ALTER PROCEDURE RMISNonPeriodicCancellationNote
    @User uniqueidentifier,
    @Customer uniqueidentifier,
    @Amount float,
    @Currency uniqueidentifier,
    @Revenue uniqueidentifier,
    @Agreement uniqueidentifier,
    @NoteNo bigint,
    @Detail uniqueidentifier
AS
BEGIN
    -- The unpaid debt @Detail of a revenue that is not periodic, which the ledger already holds
    -- (the cancellation note offers only transferred debts), is reversed as a periodic one is.
    EXEC RMISPeriodicCancellationNote @User, @Customer, @Amount, @Currency, @Revenue, @Agreement, @NoteNo, @Detail
END
