' Defines the custom XAF security operation IsPurchasesManager with its request and processor; the
' processor grants a PurchasesManagerPermissionRequest whenever the user's permission dictionary
' holds at least one PurchasesManagerPermission.
Imports DevExpress.ExpressApp.Security

Public Class PurchasesManagerPermission
	Implements IOperationPermission
	Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
		Get
			Return "IsPurchasesManager"
		End Get
	End Property
End Class

Public Class PurchasesManagerPermissionRequest
	Implements IPermissionRequest
	''' <summary>
	''' Returns the class name, so all requests of this type share one hash object and are treated
	''' as the same request.
	''' </summary>
	Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
		Return Me.[GetType]().FullName
	End Function
End Class

Public Class PurchasesManagerPermissionRequestProcessor
	Inherits PermissionRequestProcessorBase(Of PurchasesManagerPermissionRequest)
	Private permissions As IPermissionDictionary
	Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
	Public Overrides Function IsGranted(ByVal permissionRequest As PurchasesManagerPermissionRequest) As Boolean
		'/ Grant a permission request if Type Permission Object for the User has a PurchasesManagerPermission() 
		Return permissions.FindFirst(Of PurchasesManagerPermission)() IsNot Nothing
	End Function
End Class
