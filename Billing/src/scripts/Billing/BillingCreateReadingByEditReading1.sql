CREATE OR ALTER PROCEDURE BillingCreateReadingByEditReading1
    @Bill uniqueidentifier,
    @NewReading decimal(18, 2),
    @CreateReading uniqueidentifier,
    @Reading uniqueidentifier,
    @ServiceType uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- An edit-reading note on a billed reading: the bill (its header already cancelled by the
    -- note's save) has its lines cancelled too (BILL_STATUS 3), and the reading is entered again
    -- with the new current reading, as BillingCreateReadingByEditReading2 does.
    UPDATE BIS_BILL_DETAIL SET BILL_STATUS = 3, LUDate = GETDATE(), LUUser = @User WHERE BIS_BILL_HEADER = @Bill
    EXEC BillingCreateReadingByEditReading2 @NewReading, @CreateReading, @Reading, @ServiceType, @User
END
