CREATE OR ALTER PROCEDURE TransportVoucherDReport
    @FromDate DATE, @ToDate DATE, @Munic INT, @tblCostCenter INT, @LandFill INT
AS
BEGIN
    -- Transport vouchers report (TransportVoucher, pivots by municipality, car and landfill): the
    -- lines of the live, not cancelled transport vouchers dated from @FromDate to @ToDate.
    -- Municipality, cost centre (of the line's driver) and landfill by serial number, 0 for all.
    SET NOCOUNT ON
    SELECT l.LandFill, l.Quantity, l.Price, l.MonthInDetail, l.Driver, l.Amount, h.Car, h.Municipality AS Munic,
        lf.NativeName AS LandFillName, m.NativeName AS MunicName, s.AssetNativeName AS CarName
    FROM TransportVoucherD l
    JOIN TransportVoucherH h ON h.Oid = l.TransportVoucherH
    JOIN tblNoteHeader n ON n.Oid = h.Oid
    LEFT JOIN TransportVoucherConfStatus st ON st.Oid = h.TransportVoucherConfStatus
    LEFT JOIN tblAsset s ON s.Oid = h.Car
    LEFT JOIN BasicDefinitionObject lf ON lf.Oid = l.LandFill
    LEFT JOIN BasicDefinitionObject m ON m.Oid = h.Municipality
    LEFT JOIN tblEmployee e ON e.Oid = l.Driver
    LEFT JOIN tblCostCenter cc ON cc.Oid = e.tblCostCenter
    WHERE n.GCRecord IS NULL AND l.GCRecord IS NULL AND ISNULL(st.Cancel, 0) = 0
        AND h.DocDate >= @FromDate AND h.DocDate < DATEADD(DAY, 1, @ToDate)
        AND (@Munic = 0 OR m.SerialNo = @Munic)
        AND (@tblCostCenter = 0 OR cc.SerialNo = @tblCostCenter)
        AND (@LandFill = 0 OR lf.SerialNo = @LandFill)
END
