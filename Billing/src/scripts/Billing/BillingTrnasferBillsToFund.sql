CREATE OR ALTER PROCEDURE BillingTrnasferBillsToFund
    @ServiceType uniqueidentifier,
    @Cycle uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- The cycle's bills (all but cancelled ones) go to the general ledger in one journal voucher: a
    -- credit line for each account, fund, fund source and activity of the bill lines with their
    -- sum, and one debit line of the total on the cycle's account, or else the debit account of
    -- the service type's revenue. It is made as a new automatic voucher (the temporary number and
    -- the status SerialNo 0 a new voucher takes), so the ledger's own workflow audits and posts
    -- it. The revenue system's debts of these bills are marked with it, and the cycle
    -- transferred to the fund.
    DECLARE @Voucher uniqueidentifier, @Serial bigint, @VoucherType int, @Currency uniqueidentifier, @Rate float, @Total float

    SELECT @Total = ISNULL(SUM(d.TOTAL_AMOUNT), 0)
    FROM BIS_BILL_DETAIL d INNER JOIN BIS_BILL_HEADER b ON b.Oid = d.BIS_BILL_HEADER
    WHERE b.CYCLE_NO = @Cycle AND b.SERVICE_TYPE = @ServiceType AND ISNULL(b.BILL_STATUS, 1) <> 3 AND ISNULL(d.BILL_STATUS, 1) <> 3
        AND b.GCRecord IS NULL AND d.GCRecord IS NULL

    IF @Total <> 0
    BEGIN
        SET @Voucher = NEWID()
        SELECT @Serial = ISNULL(MIN(PreviousSerialNo), 0) - 1 FROM tblJournalVoucherH
        IF @Serial = 0 SET @Serial = -1
        SELECT @VoucherType = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'
        IF @VoucherType IS NULL
        BEGIN
            INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('FundAccountingSys.Module.tblJournalVoucherH', 'FundAccountingSys.Module')
            SELECT @VoucherType = OID FROM XPObjectType WHERE TypeName = 'FundAccountingSys.Module.tblJournalVoucherH'
        END
        SELECT TOP 1 @Currency = Oid, @Rate = CurrencyRate FROM tblCurrency WHERE isDefault = 1
        SET @Rate = ISNULL(@Rate, 1)

        INSERT INTO tblNoteHeader (Oid, OptimisticLockField, ObjectType) VALUES (@Voucher, 0, @VoucherType)
        INSERT INTO tblJournalVoucherH (Oid, IsPrinted, FinancialOperationDate, SerialNo, LocalDrTotal, LocalCrTotal, Description,
            ShortDescription, CRDate, CRUser, LUDate, LUUser, tblJVoucherType, tblConfJournalVoucherStatus, PreviousSerialNo,
            JournalVoucheDate, UnderInvert, WaitingInvert, Automatic, FirstSaveFlag)
        SELECT @Voucher, 0, GETDATE(), @Serial, @Total * @Rate, @Total * @Rate, N'ترحيل فواتير ' + ISNULL(c.NOTES, N''),
            N'فواتير دورة ' + ISNULL(c.CYCLE_NO, N''), GETDATE(), @User, GETDATE(), @User,
            (SELECT TOP 1 j.Oid FROM tblJVoucherType j INNER JOIN BasicDefinitionObject o ON o.Oid = j.Oid WHERE o.SerialNo = 1 AND o.GCRecord IS NULL),
            (SELECT TOP 1 s.Oid FROM tblConfJournalVoucherStatus s WHERE s.SerialNo = 0 AND s.GCRecord IS NULL), @Serial,
            GETDATE(), 0, 0, 1, 1
        FROM BIS_CYCLES c WHERE c.Oid = @Cycle

        INSERT INTO tblJournalVoucherD (Oid, SerialNo, CurrencyRate, Amount, LocalDrAmount, LocalCrAmount, tblAccount, tblCurrency, tblFund,
            tblActivity, tblFundSource, LineDescription, CRDate, CRUser, LUDate, LUUser, tblJournalVoucherH, transactionType, OptimisticLockField)
        SELECT NEWID(), 1, @Rate, @Total, @Total * @Rate, 0, ISNULL(c.tblAccount, r.DebitAccount), @Currency, ISNULL(r.DebitFund, r.Fund),
            r.Activity, r.FundSource, ISNULL(c.NOTES, N''), GETDATE(), @User, GETDATE(), @User, @Voucher, 0, 0
        FROM BIS_CYCLES c
        INNER JOIN BIS_SERVICES_TYPES s ON s.Oid = @ServiceType
        LEFT JOIN tblRMISRevenue r ON r.Oid = s.REVENUE
        WHERE c.Oid = @Cycle

        INSERT INTO tblJournalVoucherD (Oid, SerialNo, CurrencyRate, Amount, LocalDrAmount, LocalCrAmount, tblAccount, tblCurrency, tblFund,
            tblActivity, tblFundSource, LineDescription, CRDate, CRUser, LUDate, LUUser, tblJournalVoucherH, transactionType, OptimisticLockField)
        SELECT NEWID(), 1 + ROW_NUMBER() OVER (ORDER BY MIN(d.DETAIL_SERIAL)), @Rate, SUM(d.TOTAL_AMOUNT), 0, SUM(d.TOTAL_AMOUNT) * @Rate,
            d.tblAccount, @Currency, d.tblFund, d.tblActivity, d.tblFundSource, MIN(d.NATIVE_NAME), GETDATE(), @User, GETDATE(), @User,
            @Voucher, 1, 0
        FROM BIS_BILL_DETAIL d INNER JOIN BIS_BILL_HEADER b ON b.Oid = d.BIS_BILL_HEADER
        WHERE b.CYCLE_NO = @Cycle AND b.SERVICE_TYPE = @ServiceType AND ISNULL(b.BILL_STATUS, 1) <> 3 AND ISNULL(d.BILL_STATUS, 1) <> 3
            AND b.GCRecord IS NULL AND d.GCRecord IS NULL
        GROUP BY d.tblAccount, d.tblFund, d.tblFundSource, d.tblActivity

        UPDATE RMISDBDetail SET FundJVoucherNo = @Serial, LUDate = GETDATE(), LUUser = @User
        WHERE TransactionType = 'D' AND InvoiceOid IN (SELECT i.tblRMISRevenueInvoiceH FROM tblRMISRevenueInvoiceD i
            INNER JOIN BIS_BILL_HEADER b ON b.BILL_NO = i.BillNo AND b.SERVICE_TYPE = i.SERVICE_TYPE
            WHERE b.CYCLE_NO = @Cycle AND i.GCRecord IS NULL)
    END

    UPDATE BIS_CYCLES SET TRANSFER_TO_FUND = 't', TRANSFER_TO_FUND_STR = N'مرحل', LUDate = GETDATE(), LUUser = @User WHERE Oid = @Cycle
END
