CREATE OR ALTER PROCEDURE BillingCreateIndividualBill
    @ServiceType uniqueidentifier,
    @CreateReading uniqueidentifier,
    @Cycle uniqueidentifier,
    @User uniqueidentifier,
    @Reading uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The bill of one reading not billed yet: a header with the reading's agreement, customer,
    -- readings and consumption, the customer's unpaid debts on the agreement, and one line for
    -- each bill constant of the consumption type that is calculated in the bill. The constant
    -- "أثمان إستهلاك" takes the consumption charge, the others their value.
    IF NOT EXISTS (SELECT 1 FROM BIS_READINGS WHERE Oid = @Reading AND ISNULL(BillStatus, 0) = 0 AND GCRecord IS NULL)
        RETURN

    DECLARE @Bill uniqueidentifier, @ConsumptionType uniqueidentifier, @Consumption float, @Price float, @Serial bigint
    SET @Bill = NEWID()
    SELECT @ConsumptionType = CONSUMPTION_TYPE, @Consumption = ISNULL(CONSUMPTION_AMOUNT, 0) FROM BIS_READINGS WHERE Oid = @Reading

    -- The charge by the consumption segments: each segment prices the part of the consumption
    -- between the end of the segments below it and its own end (TO_VALUE).
    SELECT @Price = ISNULL(SUM(q.Quantity * q.PRICE), 0)
    FROM (SELECT s.PRICE,
                 CASE WHEN @Consumption < s.TO_VALUE THEN @Consumption ELSE s.TO_VALUE END
                 - (SELECT CASE WHEN @Consumption < ISNULL(MAX(x.TO_VALUE), 0) THEN @Consumption ELSE ISNULL(MAX(x.TO_VALUE), 0) END
                    FROM BIS_CONSUMPTION_SEGMENTS x
                    WHERE x.CONSUMPTION_TYPE = @ConsumptionType AND x.GCRecord IS NULL AND x.FROM_VALUE < s.FROM_VALUE) AS Quantity
          FROM BIS_CONSUMPTION_SEGMENTS s
          WHERE s.CONSUMPTION_TYPE = @ConsumptionType AND s.GCRecord IS NULL) q

    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_BILL_HEADER
    INSERT INTO BIS_BILL_HEADER (Oid, SerialNo, CYCLE_NO, BILL_NO, TOTAL_AMOUNT, CUSTOMERS, AREA_NAME, BENEFICIARY_NAME, AGREEMENT_NO,
        READERP, SERVICE_TYPE, BILL_DATE, PREVIOUS_READING_DATE, CURRENT_READING_DATE, NO_OF_DAYS, COUNTER_NO, COUNTER_STATUS,
        CONSUMPTION_TYPE, CURRENT_READING, PREVIUOS_READING, BILL_STATUS, CONSUMPTION_PRICE, CONSUMPTION_AMOUNT, PARTICIPATION_NO,
        PREVIOUS_DEBTS, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT @Bill, @Serial + 1, @Cycle,
        (SELECT ISNULL(MAX(BILL_NO), 0) + 1 FROM BIS_BILL_HEADER WHERE SERVICE_TYPE = @ServiceType),
        0, r.CUSTOMERS, r.AreaName, a.BENEFICIARY_NAME_A, r.AGREEMENT_NO,
        r.READER, @ServiceType, GETDATE(), r.PREVIOUS_READING_DATE, r.CURRENT_READING_DATE,
        ISNULL(DATEDIFF(day, r.PREVIOUS_READING_DATE, r.CURRENT_READING_DATE), 0), b.COUNTER_NO,
        (SELECT TOP 1 k.COUNTER_STATUS FROM BIS_COUNTERS k WHERE k.BIS_AGREEMENTSS = r.AGREEMENT_NO AND k.GCRecord IS NULL ORDER BY k.COUNTER_NO DESC),
        r.CONSUMPTION_TYPE, r.CURRENT_READING, r.PREVIOUS_READING, 1, @Price, r.CONSUMPTION_AMOUNT, l.PARTICIPATION_NO,
        (SELECT ISNULL(SUM(d.TotalAmount - ISNULL(d.PrevPayment, 0)), 0) FROM RMISDBDetail d
         WHERE d.AgreementNo = r.AGREEMENT_NO AND d.TransactionType = 'D' AND d.InvoiceStatus IN (1, 2)
             AND ISNULL(d.TranferStatus, 0) <> 4 AND d.GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM BIS_READINGS r
    LEFT JOIN RMIS_AGREEMENTS a ON a.Oid = r.AGREEMENT_NO
    LEFT JOIN BIS_AGREEMENTS b ON b.Oid = r.AGREEMENT_NO
    LEFT JOIN BIS_CREATE_READINGS l ON l.Oid = r.CREATE_READING
    WHERE r.Oid = @Reading

    SELECT @Serial = ISNULL(MAX(SerialNo), 0) FROM BIS_BILL_DETAIL
    INSERT INTO BIS_BILL_DETAIL (Oid, SerialNo, BIS_BILL_HEADER, BILL_CONSTANT, TOTAL_AMOUNT, AMOUNT, tblAccount, tblFund, tblFundSource,
        tblActivity, CURRENCY, SERVICE_TYPE, MAGNIFICATION_FACTOR, DETAIL_SERIAL, NATIVE_NAME, CRDate, CRUser, LUDate, LUUser, CYCLENO,
        BILL_STATUS, OptimisticLockField)
    SELECT NEWID(), @Serial + c.LineNumber, @Bill, c.Oid, c.Amount, c.Amount, c.tblAccount, c.tblFund, c.tblFundSource,
        c.tblActivity, t.CURRENCY_DESCP, @ServiceType, r.MuliplicationFactor, c.LineNumber, c.NativeName, GETDATE(), @User, GETDATE(), @User, @Cycle,
        1, 0
    FROM (SELECT k.Oid, k.NativeName, k.tblAccount, k.tblFund, k.tblFundSource, k.tblActivity,
                 CASE WHEN k.NativeName = N'أثمان إستهلاك' THEN @Price ELSE ISNULL(k.VALUE, 0) END AS Amount,
                 (SELECT COUNT(*) FROM BIS_BILL_CONSTANTS x WHERE x.CONSUMPTION_TYPES = @ConsumptionType AND x.CALCULATE_IN_BILL = 1
                      AND x.GCRecord IS NULL AND x.SerialNo <= k.SerialNo) AS LineNumber
          FROM BIS_BILL_CONSTANTS k
          WHERE k.CONSUMPTION_TYPES = @ConsumptionType AND k.CALCULATE_IN_BILL = 1 AND k.GCRecord IS NULL) c
    CROSS JOIN BIS_READINGS r
    LEFT JOIN BIS_CONSUMPTION_TYPES t ON t.Oid = @ConsumptionType
    WHERE r.Oid = @Reading

    UPDATE BIS_BILL_HEADER SET TOTAL_AMOUNT = (SELECT ISNULL(SUM(TOTAL_AMOUNT), 0) FROM BIS_BILL_DETAIL WHERE BIS_BILL_HEADER = @Bill)
    WHERE Oid = @Bill
    UPDATE BIS_READINGS SET BillStatus = 1, LUDate = GETDATE(), LUUser = @User WHERE Oid = @Reading
END
