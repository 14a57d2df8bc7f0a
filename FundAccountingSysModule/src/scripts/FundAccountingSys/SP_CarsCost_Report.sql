CREATE OR ALTER PROCEDURE SP_CarsCost_Report
    @ItemID UNIQUEIDENTIFIER, @FromDate DATETIME, @ToDate DATE
AS
BEGIN
    -- Running costs of a car (CarsCostReport) from @FromDate to @ToDate: its fuel, per fuel type
    -- from the fuel consumption lines (TransType 1, quantities the consumption rate is worked out
    -- from), then its other posted costs, per ledger account, from the ledger rows charged to it
    -- (TransType 2), leaving out the obligations made from its fuel consumption.
    SET NOCOUNT ON
    SELECT t.NativeName AS itemName, SUM(l.Quantity) AS Quantity, CASE WHEN SUM(l.Quantity) = 0 THEN 0 ELSE SUM(l.Amount) / SUM(l.Quantity) END AS cost,
        SUM(l.Amount) AS amount, 1 AS TransType, CAST(1 AS BIT) AS CalculateConsumptionRate
    FROM FuelConsumptionD l
    JOIN FuelConsumption h ON h.Oid = l.FuelConsumption
    JOIN tblNoteHeader n ON n.Oid = h.Oid
    LEFT JOIN FuleType t ON t.Oid = l.FuleType
    WHERE h.Car = @ItemID AND n.GCRecord IS NULL AND l.GCRecord IS NULL AND ISNULL(l.LineDate, h.DocDate) >= @FromDate AND ISNULL(l.LineDate, h.DocDate) < DATEADD(DAY, 1, @ToDate)
    GROUP BY t.NativeName
    UNION ALL
    SELECT a.NativeName, 0, 0, SUM(CASE WHEN d.TransactionType = 'D' THEN d.localAmount ELSE -d.localAmount END), 2, CAST(0 AS BIT)
    FROM tblDataBaseDetail d
    LEFT JOIN BasicDefinitionObject a ON a.Oid = d.AccountID
    WHERE d.AssetID = @ItemID AND d.GCRecord IS NULL AND d.PostingDate >= @FromDate AND d.PostingDate < DATEADD(DAY, 1, @ToDate)
        AND NOT EXISTS (SELECT * FROM tblObligationsH o WHERE d.VoucherName = 'Obligation' AND o.SerialNo = d.SerialNo AND o.FuelConsumption IS NOT NULL)
    GROUP BY a.NativeName
END
