CREATE OR ALTER PROCEDURE RMISInsertStartingNotes
    @CustomerNo nvarchar(100),
    @RevenueNo nvarchar(100),
    @SubRevenueNo nvarchar(100),
    @SubSubRevenueNo nvarchar(100),
    @AgreementNo nvarchar(100),
    @Balance nvarchar(100),
    @User uniqueidentifier
AS
BEGIN
    -- One row of an opening-balances file (customer number; revenue number; sub-revenue number;
    -- sub-sub-revenue number; agreement number of that revenue; balance) becomes a new opening
    -- note, unpaid and in status 0 until the notes are locked.
    DECLARE @Customer uniqueidentifier = (SELECT TOP 1 Oid FROM tblRMISCustomer WHERE CONVERT(nvarchar(100), SerialNo) = LTRIM(RTRIM(@CustomerNo)) AND GCRecord IS NULL)
    DECLARE @Revenue uniqueidentifier = (SELECT TOP 1 Oid FROM tblRMISRevenue WHERE CONVERT(nvarchar(100), SerialNo) = LTRIM(RTRIM(@RevenueNo)) AND GCRecord IS NULL)
    DECLARE @SubRevenue uniqueidentifier = (SELECT TOP 1 Oid FROM RMISRevenueSub WHERE tblRMISRevenue = @Revenue AND CONVERT(nvarchar(100), SerialNo) = LTRIM(RTRIM(@SubRevenueNo)) AND GCRecord IS NULL)
    DECLARE @SubSubRevenue uniqueidentifier = (SELECT TOP 1 Oid FROM RMISRevenueSubSub WHERE RMISRevenueSub = @SubRevenue AND CONVERT(nvarchar(100), SerialNo) = LTRIM(RTRIM(@SubSubRevenueNo)) AND GCRecord IS NULL)
    DECLARE @Agreement uniqueidentifier = (SELECT TOP 1 Oid FROM RMIS_AGREEMENTS WHERE REVENUE = @Revenue AND CONVERT(nvarchar(100), AGREEMENT_ID) = LTRIM(RTRIM(@AgreementNo)) AND GCRecord IS NULL)
    INSERT INTO RMIS_STARTING_NOTE_H (Oid, SerialNo, NOTE_DATE, REVENUE, SUB_REVENUE, SUB_SUB_REVENUE, Agreement_No,
        CUSTOMER, STARTING_BALANCE, InvoiceStatus, SAVE_VAL, tblConfRMISStartingNoteStatus,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    VALUES (NEWID(), (SELECT ISNULL(MAX(SerialNo), 0) + 1 FROM RMIS_STARTING_NOTE_H), CONVERT(date, GETDATE()),
        @Revenue, @SubRevenue, @SubSubRevenue, @Agreement, @Customer, CAST(ISNULL(NULLIF(LTRIM(RTRIM(@Balance)), ''), '0') AS float), 1, 1,
        (SELECT Oid FROM tblConfRMISStartingNoteStatus WHERE SerialNo = 0 AND GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0)
END
