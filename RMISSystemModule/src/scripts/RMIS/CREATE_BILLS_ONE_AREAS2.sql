CREATE OR ALTER PROCEDURE CREATE_BILLS_ONE_AREAS2
    @Revenue uniqueidentifier,
    @Area nvarchar(100),
    @User uniqueidentifier
AS
BEGIN
    -- The periodic bills of revenue @Revenue for the agreements of area @Area, priced by their
    -- sub-revenues.
    DECLARE @AllAreas bit = 0
    DECLARE @BySubRevenue bit = 1
    EXEC RMISCreatePeriodicBillsAllAreas @Revenue, @AllAreas, @User, @Area, @BySubRevenue
END
