CREATE OR ALTER VIEW AREANAME
AS
-- The areas the billing customers live in (the AreaName their customer records hold), one row
-- each: the lookup of agreements, reading lists and the bills report.
SELECT DISTINCT c.AreaName
FROM tblRMISCustomer c
INNER JOIN BIS_CUSTOMER b ON b.Oid = c.Oid
WHERE c.GCRecord IS NULL AND c.AreaName IS NOT NULL AND c.AreaName <> ''
