CREATE OR ALTER PROCEDURE UnSelectAllEmp
AS
BEGIN
    -- Clears every employee's tick.
    SET NOCOUNT ON
    UPDATE HrEmployee SET Selected = 0 WHERE Selected = 1
END
