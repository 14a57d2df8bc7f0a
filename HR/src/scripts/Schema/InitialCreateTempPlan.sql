CREATE OR ALTER PROCEDURE InitialCreateTempPlan @StartDate datetime, @EndDate datetime
AS
BEGIN
    -- After a plan is saved the plan form starts over on the given period: its temporary days
    -- are removed and no employee is ticked.
    SET NOCOUNT ON
    DELETE FROM TempPlan WHERE TempCreateEmployeePlan IN (SELECT Oid FROM TempCreateEmployeePlan)
    UPDATE TempCreateEmployeePlan SET StartDate = @StartDate, EndDate = @EndDate WHERE GCRecord IS NULL
    UPDATE HrEmployee SET Selected = 0 WHERE Selected = 1
END
