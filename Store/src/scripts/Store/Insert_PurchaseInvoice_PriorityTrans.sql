CREATE OR ALTER TRIGGER Insert_PurchaseInvoice_PriorityTrans ON PurchaseInvoiceH AFTER UPDATE
AS
BEGIN
    SET NOCOUNT ON
    -- A purchase invoice confirmed (its MakePositive status) is recorded with its priority
    -- (StoreVouchersPriorityTrans, shown by the Priority Trans action): the invoice, its number,
    -- the date and its priority.
    INSERT INTO StoreVouchersPriorityTrans (Oid, TargetOid, SerialNo, VoucherType, CRDate, Description, OptimisticLockField)
    SELECT NEWID(), i.Oid, i.SerialNo, N'Purchase Invoice', GETDATE(),
        CASE i.Priority WHEN 1 THEN N'Low' WHEN 2 THEN N'Medium' WHEN 3 THEN N'High' END, 0
    FROM inserted i
    INNER JOIN deleted o ON o.Oid = i.Oid
    INNER JOIN PurchaseInvoiceStatus s ON s.Oid = i.PurchaseInvoiceStatus
    WHERE i.PurchaseInvoiceStatus <> o.PurchaseInvoiceStatus AND s.MakePositive = 1
END
