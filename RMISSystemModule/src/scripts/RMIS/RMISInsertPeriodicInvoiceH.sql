CREATE OR ALTER PROCEDURE RMISInsertPeriodicInvoiceH
    @Invoice uniqueidentifier,
    @Amount float,
    @Customer uniqueidentifier,
    @User uniqueidentifier
AS
BEGIN
    -- The periodic invoice @Invoice of a member or student, just inserted with its header, is
    -- completed as the program's own invoices are: a revenue invoice document, in status 1
    -- (periodic), numbered among the invoices of its type.
    IF NOT EXISTS (SELECT 1 FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('RMISSystem.Module.tblRMISRevenueInvoiceH', 'RMISSystem.Module')
    UPDATE RMISDocHeader SET VoucherType = 2, TempSerialNo = 0, OptimisticLockField = 0,
        ObjectType = (SELECT OID FROM XPObjectType WHERE TypeName = 'RMISSystem.Module.tblRMISRevenueInvoiceH')
    WHERE Oid = @Invoice
    UPDATE tblRMISRevenueInvoiceH SET tblConfRMISRevenueInvoiceStatus = (SELECT Oid FROM tblConfRMISRevenueInvoiceStatus WHERE SerialNo = 1 AND GCRecord IS NULL),
        RTSerialNo = (SELECT ISNULL(MAX(h.RTSerialNo), 0) + 1 FROM tblRMISRevenueInvoiceH h WHERE h.RInvoiceType = tblRMISRevenueInvoiceH.RInvoiceType),
        TotalAmount = @Amount, LUDate = GETDATE(), LUUser = @User
    WHERE Oid = @Invoice AND tblRMISCustomer = @Customer
END
