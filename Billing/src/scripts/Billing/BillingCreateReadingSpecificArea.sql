CREATE OR ALTER PROCEDURE BillingCreateReadingSpecificArea
    @AreaName nvarchar(100),
    @ServiceType uniqueidentifier,
    @CreateReading uniqueidentifier,
    @CycleNo nvarchar(100),
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The reading list of one area: the agreements whose area is the one chosen.
    EXEC BillingCreateReadingsAllArea 0, @ServiceType, @CreateReading, @CycleNo, @User, @AreaName, NULL
END
