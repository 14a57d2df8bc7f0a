CREATE OR ALTER PROCEDURE RMISCustomerBDistributionDbitNote1
    @User uniqueidentifier,
    @DebitNo bigint,
    @Customer uniqueidentifier,
    @TotalAmount float,
    @SerialNo bigint
AS
BEGIN
    -- The other side of such a debit note: the balance taken over comes from the intermediate
    -- account of the revenues (IntermediateAccountRMIS) and the first fund, under entry @SerialNo.
    INSERT INTO RMISDBDetail (Oid, SerialNo, NoteDate, TransactionDate, TranferStatus,
        customerNo, CustomerName, tblCurrency, CurrencyRate, TotalAmount, LocalTotalAmount, LocaAmount,
        TransactionType, NoteNo, DocumentName, DocumentName2, Account, Fund,
        CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), @SerialNo, GETDATE(), GETDATE(), 1,
        c.SerialNo, @Customer, (SELECT TOP 1 Oid FROM tblCurrency WHERE RMISDefaultCurrency = 1), 1,
        @TotalAmount, @TotalAmount, @TotalAmount, 'C', @DebitNo, 'Debit Note', N'إشعار مدين',
        (SELECT TOP 1 Oid FROM tblAccount WHERE IntermediateAccountRMIS = 1),
        (SELECT TOP 1 f.Oid FROM tblFund f JOIN BasicDefinitionObject b ON b.Oid = f.Oid WHERE b.SerialNo = 1 AND b.GCRecord IS NULL),
        GETDATE(), @User, GETDATE(), @User, 0
    FROM tblRMISCustomer c
    WHERE c.Oid = @Customer
END
