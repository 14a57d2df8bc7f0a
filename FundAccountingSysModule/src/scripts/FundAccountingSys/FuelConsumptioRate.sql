CREATE OR ALTER VIEW FuelConsumptioRate
AS
-- Each fuel line of a car: the counter at the car's previous fill-up (startKm) and at this one
-- (endKm), the quantity filled, and the kilometres run per unit of fuel (AverageRate).
SELECT s.CARNO, s.AssetName, s.[Date], s.YearMonth, s.[MONTH], s.FuleTypeName, s.Quantity, s.startKm, s.endKm,
    CASE WHEN s.Quantity = 0 THEN 0 ELSE (s.endKm - s.startKm) / s.Quantity END AS AverageRate
FROM (
    SELECT a.SerialNo AS CARNO, a.AssetNativeName AS AssetName, d.LineDate AS [Date],
        CAST(YEAR(d.LineDate) AS VARCHAR(4)) + '-' + RIGHT('0' + CAST(MONTH(d.LineDate) AS VARCHAR(2)), 2) AS YearMonth,
        MONTH(d.LineDate) AS [MONTH], t.NativeName AS FuleTypeName, ISNULL(d.Quantity, 0) AS Quantity,
        CAST(ISNULL((SELECT MAX(p.Counter) FROM FuelConsumptionD p INNER JOIN FuelConsumption ph ON ph.Oid = p.FuelConsumption
            WHERE p.GCRecord IS NULL AND ph.Car = h.Car AND p.Counter < d.Counter), d.Counter) AS FLOAT) AS startKm,
        CAST(d.Counter AS FLOAT) AS endKm
    FROM FuelConsumptionD d
    INNER JOIN FuelConsumption h ON h.Oid = d.FuelConsumption
    INNER JOIN tblAsset a ON a.Oid = h.Car
    LEFT JOIN FuleType t ON t.Oid = d.FuleType
    WHERE d.GCRecord IS NULL
) s
