CREATE OR ALTER PROCEDURE CreateAutoVacation @TimesEmployeeTable uniqueidentifier, @VacationType uniqueidentifier, @User uniqueidentifier
AS
BEGIN
    -- An absence day made a vacation: an accepted vacation of the chosen type for that one day,
    -- counted at the type's annual-leave rate.
    SET NOCOUNT ON
    DECLARE @V uniqueidentifier, @Type int, @Day datetime, @E uniqueidentifier
    SELECT @Day = CONVERT(datetime, CONVERT(date, DateOfIn)), @E = HrEmployee FROM TimesEmployeeTable WHERE Oid = @TimesEmployeeTable
    IF @E IS NULL RETURN
    IF NOT EXISTS (SELECT * FROM XPObjectType WHERE TypeName = 'HR.Vacation')
        INSERT INTO XPObjectType (TypeName, AssemblyName) VALUES ('HR.Vacation', 'HR')
    SELECT @Type = OID FROM XPObjectType WHERE TypeName = 'HR.Vacation'
    SET @V = NEWID()
    INSERT INTO BasicDefinition (Oid, SerialNo, CRDate, CRUser, LUDate, LUUser, OptimisticLockField, ObjectType)
    SELECT @V, 1 + ISNULL(MAX(b.SerialNo), 0), GETDATE(), @User, GETDATE(), @User, 0, @Type
    FROM BasicDefinition b WHERE b.ObjectType = @Type
    INSERT INTO Vacation (Oid, HrEmployee, EmployeeCardNo, VacationType, SubmissionDate, StartDate, EndDate, Notes, SupervisorOpinion,
           SupervisorSubmissionDate, HrOpinion, HrSubmissionDate, DaysNumber, DaysNumberForNonAnnual, SalaryMonth)
    SELECT @V, @E, e.CardNo, @VacationType, GETDATE(), @Day, @Day, N'إجازة تلقائية عن يوم غياب', 1, GETDATE(), 1, GETDATE(),
           ISNULL((SELECT DiscountRateOfAnnualLeave FROM VacationType WHERE Oid = @VacationType), 0) / 100, 1, 0
    FROM HrEmployee e WHERE e.Oid = @E
END
