CREATE OR ALTER PROCEDURE RMISWebCustomerAccountsReportSP
    @Customer uniqueidentifier
AS
BEGIN
    -- The account statement a web customer (the customer @Customer, whose key is the logged-on
    -- user's) reads on its dashboard (WebCustomerData): the customer's statement over all dates and
    -- revenues, as RMISCustomerAccountsReportSP computes it for the customer's number.
    SET NOCOUNT ON
    DECLARE @CustomerNo int = (SELECT SerialNo FROM tblRMISCustomer WHERE Oid = @Customer)
    IF @CustomerNo IS NOT NULL
        EXEC RMISCustomerAccountsReportSP @StartDate = NULL, @EndDate = NULL, @Customer = @CustomerNo, @Revenue = NULL
END
