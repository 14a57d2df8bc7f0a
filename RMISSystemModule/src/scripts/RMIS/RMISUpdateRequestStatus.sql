CREATE OR ALTER PROCEDURE RMISUpdateRequestStatus
    @User uniqueidentifier,
    @RequestNo bigint,
    @RequestStatus int
AS
BEGIN
    -- Request (claim) @RequestNo takes the status the user chose: sent, not sent or returned.
    UPDATE tblRMISRequests SET Request_Status = @RequestStatus, LUDate = GETDATE(), LUUser = @User
    WHERE SerialNo = @RequestNo
END
