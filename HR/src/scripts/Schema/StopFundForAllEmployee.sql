CREATE OR ALTER PROCEDURE StopFundForAllEmployee @FundH uniqueidentifier, @User uniqueidentifier
AS
BEGIN
    -- Stops the fund for every employee who has it active: inactive, ended now, by the user.
    SET NOCOUNT ON
    UPDATE EmployeeFunds SET FundStatus = 1, EndDate = GETDATE(), StopedBy = @User, LUUser = @User, LUDate = GETDATE()
    WHERE EmployeeFundH = @FundH AND GCRecord IS NULL AND ISNULL(FundStatus, 0) = 0
END
