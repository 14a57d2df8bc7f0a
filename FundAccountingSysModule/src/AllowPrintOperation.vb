''' <summary>
''' Holds the operation name AllowPrint, which matches the AllowPrint column of
''' CustomTypePermissionObject.
''' </summary>
Public Class AllowPrintOperation
    Public Const AllowPrintOperationName As String = "AllowPrint"

End Class
