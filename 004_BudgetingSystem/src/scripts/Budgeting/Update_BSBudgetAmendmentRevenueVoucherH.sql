CREATE OR ALTER TRIGGER Update_BSBudgetAmendmentRevenueVoucherH ON BSBudgetAmendmentRevenueVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSBudgetAmendmentRevenueVoucherDocStatus (Oid, BSBudgetAmendmentRevenueVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfBudgetAmendmentRevenueVoucher, i.BSConfBudgetAmendmentRevenueVoucher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfBudgetAmendmentRevenueVoucher IS NOT NULL AND (d.BSConfBudgetAmendmentRevenueVoucher IS NULL OR d.BSConfBudgetAmendmentRevenueVoucher <> i.BSConfBudgetAmendmentRevenueVoucher)
END
