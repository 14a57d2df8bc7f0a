CREATE OR ALTER PROCEDURE BillingCreateReadingsAllArea
    @AllAreas bit,
    @ServiceType uniqueidentifier,
    @CreateReading uniqueidentifier,
    @CycleNo nvarchar(100),
    @User uniqueidentifier,
    @AreaName nvarchar(100) = NULL,
    @ConsumptionType uniqueidentifier = NULL
AS
BEGIN
    SET NOCOUNT ON
    -- Fills the reading list: one reading for each active agreement of the service type (of one
    -- area or one consumption type when BillingCreateReadingSpecificArea or
    -- CREATE_READINGS_CONSUMPTION_TYPE pass it) that has no reading yet in a list of the list's
    -- cycle. The previous reading is the agreement's last entered one (0 for its first); the
    -- current reading is entered on the list, which computes the consumption.
    DECLARE @Cycle uniqueidentifier, @CycleDate datetime, @Serial bigint
    SELECT @Cycle = CYCLES FROM BIS_CREATE_READINGS WHERE Oid = @CreateReading
    SELECT @CycleDate = FROM_DATE FROM BIS_CYCLES WHERE Oid = @Cycle
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_READINGS

    INSERT INTO BIS_READINGS (Oid, SerialNo, AreaName, AGREEMENT_NO, SERVICE_TYPE, SORTING, CYCLE_NOP, CYCLE_DATE,
        PREVIOUS_READING, PREVIOUS_READING_DATE, CURRENT_READING, CONSUMPTION_AMOUNT, CONSUMPTION_TYPE, CUSTOMERS, RANK,
        CREATE_READING, CRDate, CRUser, LUDate, LUUser, MuliplicationFactor, Unit, ReadingStatus, BillStatus, ReadingChanged,
        OptimisticLockField)
    SELECT NEWID(), @Serial + ROW_NUMBER() OVER (ORDER BY b.AREA_NAMEP, a.AGREEMENT_ID), b.AREA_NAMEP, a.Oid, @ServiceType,
        a.AGREEMENT_ID, @CycleNo, @CycleDate,
        ISNULL((SELECT TOP 1 p.CURRENT_READING FROM BIS_READINGS p
                WHERE p.AGREEMENT_NO = a.Oid AND p.ReadingChanged = 1 AND p.GCRecord IS NULL ORDER BY p.SerialNo DESC), 0),
        (SELECT TOP 1 p.CURRENT_READING_DATE FROM BIS_READINGS p
                WHERE p.AGREEMENT_NO = a.Oid AND p.ReadingChanged = 1 AND p.GCRecord IS NULL ORDER BY p.SerialNo DESC),
        0, 0, b.CONSUMPTION_TYPE, b.BIS_CUSTOMER, b.RANK,
        @CreateReading, GETDATE(), @User, GETDATE(), @User,
        ISNULL(NULLIF((SELECT TOP 1 k.MULTIPLICATION_FACTOR FROM BIS_COUNTERS k
                WHERE k.BIS_AGREEMENTSS = a.Oid AND k.GCRecord IS NULL ORDER BY k.COUNTER_NO DESC), 0), ISNULL(NULLIF(s.MuliplicationFactor, 0), 1)),
        t.UNIT, 0, 0, 0, 0
    FROM BIS_AGREEMENTS b
    INNER JOIN RMIS_AGREEMENTS a ON a.Oid = b.Oid
    INNER JOIN BIS_SERVICES_TYPES s ON s.Oid = b.SERVICE_TYPE
    LEFT JOIN BIS_CONSUMPTION_TYPES t ON t.Oid = b.CONSUMPTION_TYPE
    WHERE b.SERVICE_TYPE = @ServiceType AND a.GCRecord IS NULL AND a.AGREEMENT_STATUS = 1
        AND (@AreaName IS NULL OR b.AREA_NAMEP = @AreaName)
        AND (@ConsumptionType IS NULL OR b.CONSUMPTION_TYPE = @ConsumptionType)
        AND NOT EXISTS (SELECT 1 FROM BIS_READINGS x INNER JOIN BIS_CREATE_READINGS l ON l.Oid = x.CREATE_READING
                        WHERE x.AGREEMENT_NO = a.Oid AND l.CYCLES = @Cycle AND x.GCRecord IS NULL AND l.GCRecord IS NULL)
END
