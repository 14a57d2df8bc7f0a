' GLReport2 permission request; hashing by type name makes all instances count as one request.
Imports DevExpress.ExpressApp.Security
Public Class GLReport2PermissionRequest
	Implements IPermissionRequest

	Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
		Return Me.GetType().FullName
	End Function
End Class
