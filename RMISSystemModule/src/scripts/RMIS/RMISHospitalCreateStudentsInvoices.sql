CREATE OR ALTER PROCEDURE RMISHospitalCreateStudentsInvoices
    @Revenue uniqueidentifier,
    @TotalAmount float,
    @Currency uniqueidentifier,
    @CRUser uniqueidentifier,
    @Remark nvarchar(100),
    @Bills uniqueidentifier
AS
BEGIN
    -- Every student gets its periodic invoice, as the members do (invoice type 4, educational).
    DECLARE @InvoiceType int = 4
    EXEC RMISHospitalCreateMembersInvoices @Revenue, @TotalAmount, @Currency, @CRUser, @Remark, @Bills, @InvoiceType
END
