CREATE OR ALTER VIEW RMISAREANAME AS
-- The areas the customers live in: the periodic bills and the agreements pick one of them.
SELECT DISTINCT AreaName FROM tblRMISCustomer
WHERE GCRecord IS NULL AND AreaName IS NOT NULL AND AreaName <> ''
