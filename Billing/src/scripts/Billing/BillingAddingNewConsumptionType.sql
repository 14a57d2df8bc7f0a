CREATE OR ALTER PROCEDURE BillingAddingNewConsumptionType
    @ServiceType uniqueidentifier,
    @ConsumptionType uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- A new consumption type gets its bill constants: the consumption charge (the constant the
    -- bills price from the consumption segments, which the lists keep from being deleted) and one
    -- constant for each default service account of its service type, with that account's codes.
    DECLARE @Serial bigint
    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_BILL_CONSTANTS

    INSERT INTO BIS_BILL_CONSTANTS (Oid, SerialNo, NativeName, SERVICE_ACCOUNT, VALUE, CALCULATE_IN_BILL, CONSUMPTION_TYPES, Constant,
        tblFund, tblFundSource, tblActivity, tblAccount, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @Serial + 1, N'أثمان إستهلاك', NULL, 0, 1, @ConsumptionType, 0,
        s.tblFund, s.tblFundSource, s.tblActivity, s.tblAccount, GETDATE(), @User, GETDATE(), @User, 0
    FROM BIS_SERVICES_TYPES s
    WHERE s.Oid = @ServiceType

    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_BILL_CONSTANTS

    INSERT INTO BIS_BILL_CONSTANTS (Oid, SerialNo, NativeName, SERVICE_ACCOUNT, VALUE, CALCULATE_IN_BILL, CONSUMPTION_TYPES, Constant,
        tblFund, tblFundSource, tblActivity, tblAccount, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @Serial + (SELECT COUNT(*) FROM BIS_STP_SERVICE_ACCOUNTS x WHERE x.ServicesType = @ServiceType AND x.GCRecord IS NULL AND x.DEFAULT_FLAG = 1
            AND x.NativeName <> N'أثمان إستهلاك' AND x.SerialNo <= a.SerialNo), a.NativeName, a.Oid, 0, 1, @ConsumptionType, a.Constant,
        a.tblFund, a.tblFundSource, a.tblActivity, a.tblAccount, GETDATE(), @User, GETDATE(), @User, 0
    FROM BIS_STP_SERVICE_ACCOUNTS a
    WHERE a.ServicesType = @ServiceType AND a.GCRecord IS NULL AND a.DEFAULT_FLAG = 1 AND a.NativeName <> N'أثمان إستهلاك'
END
