CREATE OR ALTER PROCEDURE RMISUpdateRequestRemarks
    @RequestNo bigint,
    @DocumentName nvarchar(100),
    @NoteNo bigint
AS
BEGIN
    -- The debt lines of document @NoteNo are now claimed by request @RequestNo: their remarks
    -- say so, and a later claim refuses them.
    UPDATE RMISDBDetail SET Remarks = N'مطالبة رقم ' + CONVERT(nvarchar(20), @RequestNo), LUDate = GETDATE()
    WHERE DocumentName = @DocumentName AND NoteNo = @NoteNo AND TransactionType = 'D'
END
