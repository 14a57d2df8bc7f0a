CREATE OR ALTER PROCEDURE DivideSuppliesOrder
    @EquipmentsRequestH uniqueidentifier
AS
BEGIN
    SET NOCOUNT ON
    -- A supplies order whose lines come from several store rooms is split by store room: the
    -- order keeps the lines of its first line's room, and every other room gets a new order, a
    -- copy of the header at the same status with the next serial number, to which its lines move.
    DECLARE @FirstRoom uniqueidentifier
    DECLARE @Room uniqueidentifier
    DECLARE @NewOrder uniqueidentifier
    DECLARE @SerialNo bigint
    SELECT TOP 1 @FirstRoom = StoreRoom FROM EquipmentsRequestD
    WHERE EquipmentsRequestH = @EquipmentsRequestH AND GCRecord IS NULL AND StoreRoom IS NOT NULL ORDER BY SerialNo
    UPDATE EquipmentsRequestH SET StoreRoom = @FirstRoom WHERE Oid = @EquipmentsRequestH
    WHILE EXISTS (SELECT * FROM EquipmentsRequestD WHERE EquipmentsRequestH = @EquipmentsRequestH AND GCRecord IS NULL AND StoreRoom <> @FirstRoom)
    BEGIN
        SELECT TOP 1 @Room = StoreRoom FROM EquipmentsRequestD
        WHERE EquipmentsRequestH = @EquipmentsRequestH AND GCRecord IS NULL AND StoreRoom <> @FirstRoom ORDER BY SerialNo
        SET @NewOrder = NEWID()
        SELECT @SerialNo = MAX(SerialNo) + 1 FROM EquipmentsRequestH WHERE GCRecord IS NULL
        INSERT INTO EquipmentsRequestH (Oid, Priority, StoreOfficer, PrintedUser, Printed, Rejected, Responsible, Employee, DMaxNumber, SerialNo,
            Description, ManualRef, CRDate, CRUser, LUDate, LUUser, PreviousSerialNo, EquipmentsRequestStatus, Statement, MakePositive,
            TopManagerDescision, ResponsibleDescision, StoreRoom, Department, SubDepartment, _dmaxSerial, FirstSaveFlag, OptimisticLockField)
        SELECT @NewOrder, Priority, StoreOfficer, PrintedUser, Printed, Rejected, Responsible, Employee, DMaxNumber, @SerialNo,
            Description, ManualRef, CRDate, CRUser, GETDATE(), LUUser, @SerialNo, EquipmentsRequestStatus, Statement, MakePositive,
            TopManagerDescision, ResponsibleDescision, @Room, Department, SubDepartment, _dmaxSerial, FirstSaveFlag, 0
        FROM EquipmentsRequestH WHERE Oid = @EquipmentsRequestH
        UPDATE EquipmentsRequestD SET EquipmentsRequestH = @NewOrder
        WHERE EquipmentsRequestH = @EquipmentsRequestH AND GCRecord IS NULL AND StoreRoom = @Room
    END
END
