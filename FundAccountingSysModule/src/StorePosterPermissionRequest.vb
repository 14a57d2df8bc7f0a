' Request for the store poster permission; every instance hashes alike through the type's full
' name.
Imports DevExpress.ExpressApp.Security

Public Class StorePosterPermissionRequest
    Implements IPermissionRequest

    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class
