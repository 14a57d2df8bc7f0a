CREATE OR ALTER PROCEDURE BillingCreateNewCycle
    @ServiceType uniqueidentifier,
    @Cycle uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- A new cycle keeps the tariff it opens with: the bill constants and consumption segments of
    -- its service type's consumption types are copied into their history under the cycle. The
    -- cycle is saved again on later edits; its history is written once.
    IF EXISTS (SELECT 1 FROM BIS_BILL_CONSTANTS_HISTORY WHERE CYCLE_NO = @Cycle AND GCRecord IS NULL)
        OR EXISTS (SELECT 1 FROM BIS_CONSUMPTION_SEGMENTS_HISTORY WHERE CYCLE_NO = @Cycle AND GCRecord IS NULL)
        RETURN

    DECLARE @CycleDate datetime, @Serial bigint
    SELECT @CycleDate = FROM_DATE FROM BIS_CYCLES WHERE Oid = @Cycle

    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_BILL_CONSTANTS_HISTORY
    INSERT INTO BIS_BILL_CONSTANTS_HISTORY (Oid, SerialNo, SERVICE_ACCOUNT, CYCLE_NO, CYCLE_DATE, VALUE, CALCULATE_IN_BILL,
        tblAccount, tblFund, tblFundSource, tblActivity, CONSUMPTION_TYPES, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @Serial + (SELECT COUNT(*) FROM BIS_BILL_CONSTANTS x INNER JOIN BIS_CONSUMPTION_TYPES xt ON xt.Oid = x.CONSUMPTION_TYPES
            WHERE xt.ServicesType = @ServiceType AND x.GCRecord IS NULL AND xt.GCRecord IS NULL AND x.SerialNo <= c.SerialNo),
        c.SERVICE_ACCOUNT, @Cycle, @CycleDate, c.VALUE, c.CALCULATE_IN_BILL,
        c.tblAccount, c.tblFund, c.tblFundSource, c.tblActivity, c.CONSUMPTION_TYPES, GETDATE(), @User, GETDATE(), @User, 0
    FROM BIS_BILL_CONSTANTS c
    INNER JOIN BIS_CONSUMPTION_TYPES t ON t.Oid = c.CONSUMPTION_TYPES
    WHERE t.ServicesType = @ServiceType AND c.GCRecord IS NULL AND t.GCRecord IS NULL

    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_CONSUMPTION_SEGMENTS_HISTORY
    INSERT INTO BIS_CONSUMPTION_SEGMENTS_HISTORY (Oid, SerialNo, CYCLE_NO, CYCLE_DATE, FROM_VALUE, TO_VALUE, UNIT, PRICE, CURRENCYP,
        CONSUMPTION_TYPE, CONSUMPTION_TYPES, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @Serial + (SELECT COUNT(*) FROM BIS_CONSUMPTION_SEGMENTS x INNER JOIN BIS_CONSUMPTION_TYPES xt ON xt.Oid = x.CONSUMPTION_TYPE
            WHERE xt.ServicesType = @ServiceType AND x.GCRecord IS NULL AND xt.GCRecord IS NULL
            AND (x.CONSUMPTION_TYPE < s.CONSUMPTION_TYPE OR (x.CONSUMPTION_TYPE = s.CONSUMPTION_TYPE AND x.FROM_VALUE <= s.FROM_VALUE))),
        @Cycle, @CycleDate, s.FROM_VALUE, s.TO_VALUE, s.UNIT, s.PRICE, s.CURRENCYP,
        s.CONSUMPTION_TYPE, s.CONSUMPTION_TYPE, GETDATE(), @User, GETDATE(), @User, 0
    FROM BIS_CONSUMPTION_SEGMENTS s
    INNER JOIN BIS_CONSUMPTION_TYPES t ON t.Oid = s.CONSUMPTION_TYPE
    WHERE t.ServicesType = @ServiceType AND s.GCRecord IS NULL AND t.GCRecord IS NULL
END
