' Decides GLReport2PermissionRequest checks: a request is granted when the dictionary passed to
' the constructor holds any GLReport2Permission, whatever the request contains.
Imports DevExpress.ExpressApp.Security
Public Class GLReport2PermissionRequestProcessor
	Inherits PermissionRequestProcessorBase(Of GLReport2PermissionRequest)
	Private permissions As IPermissionDictionary
	Public Sub New(ByVal permissions As IPermissionDictionary)
		Me.permissions = permissions
	End Sub
	Public Overrides Function IsGranted(ByVal permissionRequest As GLReport2PermissionRequest) As Boolean
		Return (permissions.FindFirst(Of GLReport2Permission)() IsNot Nothing)
	End Function
End Class
