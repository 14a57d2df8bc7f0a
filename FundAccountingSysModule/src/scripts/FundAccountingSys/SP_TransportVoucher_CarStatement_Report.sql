CREATE OR ALTER PROCEDURE SP_TransportVoucher_CarStatement_Report
    @FromDate DATETIME, @ToDate DATE, @Car INT, @LandFill NVARCHAR(50), @Municipality INT
AS
BEGIN
    -- Car statement at the landfills (LandsFillReport): the lines of the live, not cancelled
    -- transport vouchers dated from @FromDate to @ToDate, with their car, landfill and
    -- municipality. Car, landfill and municipality by serial number (0, or '' for the landfill,
    -- for all).
    SET NOCOUNT ON
    SELECT h.DocDate, h.Car, s.AssetNativeName AS CarName, h.Municipality, l.LandFill, lf.NativeName AS LandFillName, m.NativeName AS MunicipalityName,
        l.Amount, l.Quantity
    FROM TransportVoucherD l
    JOIN TransportVoucherH h ON h.Oid = l.TransportVoucherH
    JOIN tblNoteHeader n ON n.Oid = h.Oid
    LEFT JOIN TransportVoucherConfStatus st ON st.Oid = h.TransportVoucherConfStatus
    LEFT JOIN tblAsset s ON s.Oid = h.Car
    LEFT JOIN BasicDefinitionObject lf ON lf.Oid = l.LandFill
    LEFT JOIN BasicDefinitionObject m ON m.Oid = h.Municipality
    WHERE n.GCRecord IS NULL AND l.GCRecord IS NULL AND ISNULL(st.Cancel, 0) = 0
        AND h.DocDate >= @FromDate AND h.DocDate < DATEADD(DAY, 1, @ToDate)
        AND (@Car = 0 OR s.SerialNo = @Car)
        AND (ISNULL(@LandFill, '') IN ('', '0') OR CAST(lf.SerialNo AS NVARCHAR(50)) = @LandFill)
        AND (@Municipality = 0 OR m.SerialNo = @Municipality)
    ORDER BY h.DocDate
END
