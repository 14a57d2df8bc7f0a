CREATE OR ALTER PROCEDURE CancelBankVoucherSP @Voucher uniqueidentifier
AS
BEGIN
    -- Cancels an unapproved salary voucher: its lines are removed and the voucher is deleted,
    -- so the salary it would have paid can go into another voucher.
    SET NOCOUNT ON
    IF NOT EXISTS (SELECT * FROM Voucher WHERE Oid = @Voucher AND ISNULL(Status, 0) = 0) RETURN
    DELETE FROM VoucherDetail WHERE Voucher = @Voucher
    UPDATE BasicDefinition SET GCRecord = 1 WHERE Oid = @Voucher
END
