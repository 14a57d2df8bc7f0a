CREATE OR ALTER PROCEDURE AddBounsesForEmpsAtView @BonusValue int
AS
BEGIN
    -- The bonus form's value (and currency) goes to every employee ticked in its list, where it
    -- can still be changed per employee before the bonuses are added.
    SET NOCOUNT ON
    UPDATE HrEmployee SET BonusValue = @BonusValue,
                          BonusCurrency = ISNULL((SELECT TOP 1 BonusCurrency FROM TestObjectForBonus WHERE GCRecord IS NULL ORDER BY Id), BonusCurrency)
    WHERE Selected = 1 AND Oid IN (SELECT Oid FROM SecuritySystemUser WHERE GCRecord IS NULL)
END
