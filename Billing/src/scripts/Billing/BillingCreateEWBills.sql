CREATE OR ALTER PROCEDURE BillingCreateEWBills
    @ServiceType uniqueidentifier,
    @CreateReading uniqueidentifier,
    @Cycle uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- Approves the reading list: every reading of it not billed yet gets its bill, as
    -- BillingCreateIndividualBill makes one, and the list is marked approved ('c').
    DECLARE @Reading uniqueidentifier
    SET @Reading = NULL
    SELECT TOP 1 @Reading = Oid FROM BIS_READINGS
    WHERE CREATE_READING = @CreateReading AND SERVICE_TYPE = @ServiceType AND ISNULL(BillStatus, 0) = 0 AND GCRecord IS NULL
    ORDER BY SerialNo
    WHILE @Reading IS NOT NULL
    BEGIN
        EXEC BillingCreateIndividualBill @ServiceType, @CreateReading, @Cycle, @User, @Reading
        SET @Reading = NULL
        SELECT TOP 1 @Reading = Oid FROM BIS_READINGS
        WHERE CREATE_READING = @CreateReading AND SERVICE_TYPE = @ServiceType AND ISNULL(BillStatus, 0) = 0 AND GCRecord IS NULL
        ORDER BY SerialNo
    END

    UPDATE BIS_CREATE_READINGS SET PSTATUS = 'c', PARTICIPATION_STATUS = N'معتمد', LUDate = GETDATE(), LUUser = @User
    WHERE Oid = @CreateReading
END
