CREATE OR ALTER PROCEDURE PromotSelectedEmployees
AS
BEGIN
    -- Promotes every ticked employee as Promot does one: to the next degree of the scale, or,
    -- past the scale's last degree and unless degrees are stopped, to the first degree of the
    -- cadre's scale one serial lower, with the cadre's degree allowance at the new scale's value.
    -- The open promotion is stopped and the new one recorded; employees whose years are stopped
    -- or who are at the top stay as they are. The ticks are cleared.
    SET NOCOUNT ON
    CREATE TABLE #P (E uniqueidentifier, Cadre uniqueidentifier, NewH uniqueidentifier, NewD uniqueidentifier, HChanged int)
    INSERT INTO #P (E, Cadre, NewH, NewD, HChanged)
    SELECT e.Oid, e.Cadre, e.ScaleH,
           (SELECT TOP 1 d.Oid FROM ScaleD d JOIN BasicDefinitionObject b ON b.Oid = d.Oid
            WHERE d.ScaleH = e.ScaleH AND b.GCRecord IS NULL AND b.SerialNo = (SELECT SerialNo FROM BasicDefinitionObject WHERE Oid = e.ScaleD) + 1),
           0
    FROM HrEmployee e
    JOIN SecuritySystemUser u ON u.Oid = e.Oid
    WHERE u.GCRecord IS NULL AND e.Selected = 1 AND ISNULL(e.StopPromotion, 0) <> 2 AND e.ScaleD IS NOT NULL AND e.ScaleH IS NOT NULL

    UPDATE #P SET HChanged = 1,
                  NewH = (SELECT TOP 1 h.Oid FROM ScaleH h JOIN BasicDefinitionObject b ON b.Oid = h.Oid
                          WHERE h.Cadre = #P.Cadre AND b.GCRecord IS NULL
                          AND b.SerialNo = (SELECT SerialNo FROM BasicDefinitionObject WHERE Oid = #P.NewH) - 1)
    WHERE NewD IS NULL AND E IN (SELECT Oid FROM HrEmployee WHERE ISNULL(StopPromotion, 0) <> 1)
    UPDATE #P SET NewD = (SELECT TOP 1 d.Oid FROM ScaleD d JOIN BasicDefinitionObject b ON b.Oid = d.Oid
                          WHERE d.ScaleH = #P.NewH AND b.GCRecord IS NULL AND b.SerialNo = 1)
    WHERE HChanged = 1
    DELETE FROM #P WHERE NewD IS NULL

    UPDATE HrEmployee SET ScaleH = (SELECT NewH FROM #P WHERE E = HrEmployee.Oid), ScaleD = (SELECT NewD FROM #P WHERE E = HrEmployee.Oid)
    WHERE Oid IN (SELECT E FROM #P)

    UPDATE EmployeePromotion SET IsStop = 1, StoppingDate = GETDATE(), LUDate = GETDATE()
    WHERE HrEmployee IN (SELECT E FROM #P) AND ISNULL(IsStop, 0) = 0 AND GCRecord IS NULL

    INSERT INTO EmployeePromotion (Oid, HrEmployee, StartingDate, IsStop, Cadre, ScaleH, ScaleD, SerialNo, CRDate, LUDate, OptimisticLockField)
    SELECT NEWID(), p.E, GETDATE(), 0, p.Cadre, p.NewH, p.NewD,
           1 + (SELECT ISNULL(MAX(SerialNo), 0) FROM EmployeePromotion WHERE HrEmployee = p.E), GETDATE(), GETDATE(), 0
    FROM #P p

    INSERT INTO EmployeeContinuousAllowance (Oid, StartingDate, IsStopped, AllowanceValue, AllowanceRate, CurrencyNo, CurrencyRate, CurrencyName,
           Cadre, HrEmployee, AllowanceD, AllowanceH, TaxStatus, AllowanceType, ValueType, RatioType, Currency, SerialNo, CRDate, LUDate,
           OptimisticLockField)
    SELECT NEWID(), GETDATE(), 0, h.AllowanceValue, ad.AllowanceRate, cb.SerialNo, c.HrCurrencyRate, cb.NativeName,
           p.Cadre, p.E, ca.AllowanceDetails, ca.AllowanceHeader, ad.TaxStatus, ad.AllowanceType, 0, ad.RatioType, ad.Currency,
           (SELECT ISNULL(MAX(SerialNo), 0) FROM EmployeeContinuousAllowance) + ROW_NUMBER() OVER (ORDER BY p.E), GETDATE(), GETDATE(), 0
    FROM #P p
    JOIN Cadre ca ON ca.Oid = p.Cadre
    JOIN AllowanceD ad ON ad.Oid = ca.AllowanceDetails
    JOIN ScaleH h ON h.Oid = p.NewH
    LEFT JOIN tblCurrency c ON c.Oid = ad.Currency
    LEFT JOIN BasicDefinitionObject cb ON cb.Oid = ad.Currency
    WHERE p.HChanged = 1 AND ca.AllowanceHeader IS NOT NULL

    UPDATE HrEmployee SET Selected = 0 WHERE Selected = 1
    DROP TABLE #P
END
