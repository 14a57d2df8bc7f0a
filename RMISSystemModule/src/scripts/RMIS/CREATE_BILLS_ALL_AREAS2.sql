CREATE OR ALTER PROCEDURE CREATE_BILLS_ALL_AREAS2
    @Revenue uniqueidentifier,
    @AllAreas bit,
    @User uniqueidentifier
AS
BEGIN
    -- The periodic bills of revenue @Revenue for the agreements of every area, priced by their
    -- sub-revenues.
    DECLARE @Area nvarchar(100) = NULL
    DECLARE @BySubRevenue bit = 1
    EXEC RMISCreatePeriodicBillsAllAreas @Revenue, @AllAreas, @User, @Area, @BySubRevenue
END
