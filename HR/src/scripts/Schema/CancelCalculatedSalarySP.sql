CREATE OR ALTER PROCEDURE CancelCalculatedSalarySP @SalaryH uniqueidentifier
AS
BEGIN
    -- Cancels an unapproved salary run: its lines and items go, the bonuses, vacations, loan
    -- installments and fund shares it took are released, and the run itself is deleted.
    SET NOCOUNT ON
    DECLARE @Month int
    SELECT @Month = SalaryMonth FROM EmployeeSalaryH WHERE Oid = @SalaryH AND ISNULL(Approved, 0) = 0
    IF @Month IS NULL RETURN

    DELETE FROM EmployeeSalaryItem WHERE EmployeeSalaryD IN (SELECT Oid FROM EmployeeSalaryD WHERE EmployeeSalaryH = @SalaryH)
    DELETE FROM VoucherDetail WHERE Voucher IN (SELECT Oid FROM Voucher WHERE EmployeeSalaryH = @SalaryH)
    UPDATE BasicDefinition SET GCRecord = 1 WHERE Oid IN (SELECT Oid FROM Voucher WHERE EmployeeSalaryH = @SalaryH)
    DELETE FROM EmployeeSalaryD WHERE EmployeeSalaryH = @SalaryH
    UPDATE EmployeeBonusesAndDeductions SET SalaryMonth = 0, Calculated = 0 WHERE SalaryMonth = @Month
    UPDATE Vacation SET SalaryMonth = 0 WHERE SalaryMonth = @Month
    DELETE FROM EmployeeLoanD WHERE ExecuteMonth = @Month AND Type = 2 AND ISNULL(Calculated, 0) = 0
    DELETE FROM EmployeeFundD WHERE salaryMonth = @Month AND Automatic = 1
    DELETE FROM MonthlyVariables WHERE SalaryMonth = CONVERT(nvarchar(10), @Month)
    DELETE FROM EmployeeSalaryH WHERE Oid = @SalaryH
    EXEC AllowOrNotOfCreateNewObject
END
