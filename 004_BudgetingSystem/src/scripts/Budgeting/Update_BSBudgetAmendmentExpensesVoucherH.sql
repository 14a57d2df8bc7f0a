CREATE OR ALTER TRIGGER Update_BSBudgetAmendmentExpensesVoucherH ON BSBudgetAmendmentExpensesVoucherH AFTER INSERT, UPDATE AS
BEGIN
    SET NOCOUNT ON
    -- every stage the voucher takes is kept in its history, with the user who saved it
    INSERT INTO BSBudgetAmendmentExpensesVoucherDocStatus (Oid, BSBudgetAmendmentExpensesVoucherH, PrevStatus, NewStatus, [User], DateTransaction, CRDate, CRUser, LUDate, LUUser, OptimisticLockField)
    SELECT NEWID(), i.Oid, d.BSConfBudgetAmendmentExpensesVoucher, i.BSConfBudgetAmendmentExpensesVoucher, i.LUUser, GETDATE(), GETDATE(), i.LUUser, GETDATE(), i.LUUser, 0
    FROM inserted i LEFT JOIN deleted d ON d.Oid = i.Oid
    WHERE i.BSConfBudgetAmendmentExpensesVoucher IS NOT NULL AND (d.BSConfBudgetAmendmentExpensesVoucher IS NULL OR d.BSConfBudgetAmendmentExpensesVoucher <> i.BSConfBudgetAmendmentExpensesVoucher)
END
