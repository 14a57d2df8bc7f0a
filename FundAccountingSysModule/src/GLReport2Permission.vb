' Operation permission whose Operation is the fixed text GLReport2;
' GLReport2PermissionRequestProcessor grants requests when one is present.
Imports System
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base

Public Class GLReport2Permission
	Implements IOperationPermission

	Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
		Get
			Return "GLReport2"
		End Get
	End Property
End Class
