''' <summary>
''' Holds the operation name UpdateStatus, which matches the UpdateStatus column of
''' CustomTypePermissionObject.
''' </summary>
Public Class UpdateStatusOperation
    Public Const UpdateStatusOperationName As String = "UpdateStatus"

End Class
