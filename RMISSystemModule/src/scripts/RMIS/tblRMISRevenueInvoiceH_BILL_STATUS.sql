-- The care system's bill status that the in-patient import writes with each imported invoice
-- (ImportDataFromCareSystem_ViewController, insert into tblRMISRevenueInvoiceH): a column of the
-- invoice table that no property of tblRMISRevenueInvoiceH maps.
IF COL_LENGTH('tblRMISRevenueInvoiceH', 'BILL_STATUS') IS NULL
    ALTER TABLE tblRMISRevenueInvoiceH ADD BILL_STATUS int
