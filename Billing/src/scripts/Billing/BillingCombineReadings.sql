CREATE OR ALTER PROCEDURE BillingCombineReadings
    @CreateReading uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The readings of the list that were not read (no current reading entered) are combined with
    -- the next cycle's: their current reading stays the previous one, so they consume nothing in
    -- this cycle, and the next list starts from the same reading. They are marked as not read
    -- (ReadingStatus 3) and as entered, so the list can be approved.
    UPDATE BIS_READINGS
    SET CURRENT_READING = PREVIOUS_READING, CURRENT_READING_DATE = PREVIOUS_READING_DATE, CONSUMPTION_AMOUNT = 0,
        ReadingStatus = 3, ReadingChanged = 1, LUDate = GETDATE(), LUUser = @User
    WHERE CREATE_READING = @CreateReading AND ISNULL(CURRENT_READING, 0) = 0 AND ISNULL(ReadingChanged, 0) = 0
        AND GCRecord IS NULL
END
