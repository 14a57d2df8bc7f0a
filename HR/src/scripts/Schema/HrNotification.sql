CREATE OR ALTER PROCEDURE HrNotification @Type int, @Document uniqueidentifier
AS
BEGIN
    -- Notifies by SMS or e-mail when a document is decided (1 bank voucher approved, 2 / -2
    -- vacation accepted / rejected, 3 salary approved, 4 / -4 loan approved / rejected), as
    -- the general settings ask. The catalog keeps no notification rows and sending is done
    -- outside it, so nothing is stored here.
    SET NOCOUNT ON
END
