CREATE OR ALTER PROCEDURE BillingCreateReadingByEditReading2
    @NewReading decimal(18, 2),
    @CreateReading uniqueidentifier,
    @Reading uniqueidentifier,
    @ServiceType uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The edited reading is entered again in its list as a new reading: the same agreement,
    -- customer and previous reading, the new current reading and the consumption it gives, not
    -- billed yet (a bill is made for it with Create Bill). The old reading stays as it was, under
    -- the note.
    DECLARE @Serial bigint
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_READINGS
    INSERT INTO BIS_READINGS (Oid, SerialNo, AreaName, AGREEMENT_NO, SERVICE_TYPE, SORTING, CYCLE_NOP, CYCLE_DATE,
        PREVIOUS_READING, PREVIOUS_READING_DATE, CURRENT_READING, CURRENT_READING_DATE, CONSUMPTION_AMOUNT, READER, CONSUMPTION_TYPE,
        CUSTOMERS, RANK, CREATE_READING, CRDate, CRUser, LUDate, LUUser, MuliplicationFactor, Unit, ReadingStatus, BillStatus,
        ReadingChanged, OptimisticLockField)
    SELECT NEWID(), @Serial + 1, r.AreaName, r.AGREEMENT_NO, @ServiceType, r.SORTING, r.CYCLE_NOP, r.CYCLE_DATE,
        r.PREVIOUS_READING, r.PREVIOUS_READING_DATE, @NewReading, CAST(CONVERT(varchar(10), GETDATE(), 120) AS datetime),
        (@NewReading - r.PREVIOUS_READING) * ISNULL(r.MuliplicationFactor, 1), r.READER, r.CONSUMPTION_TYPE,
        r.CUSTOMERS, r.RANK, @CreateReading, GETDATE(), @User, GETDATE(), @User, r.MuliplicationFactor, r.Unit, 1, 0,
        1, 0
    FROM BIS_READINGS r
    WHERE r.Oid = @Reading
END
