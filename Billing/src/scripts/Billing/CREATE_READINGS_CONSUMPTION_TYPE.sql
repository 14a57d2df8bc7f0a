CREATE OR ALTER PROCEDURE CREATE_READINGS_CONSUMPTION_TYPE
    @ConsumptionType uniqueidentifier,
    @ServiceType uniqueidentifier,
    @CreateReading uniqueidentifier,
    @CycleNo nvarchar(100),
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The reading list of one consumption type: the agreements of that type.
    EXEC BillingCreateReadingsAllArea 0, @ServiceType, @CreateReading, @CycleNo, @User, NULL, @ConsumptionType
END
