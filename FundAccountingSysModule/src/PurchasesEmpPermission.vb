' Defines the custom XAF security operation IsPurchasesEmp with its request and processor; the
' processor grants a PurchasesEmpPermissionRequest whenever the user's permission dictionary holds
' at least one PurchasesEmpPermission.
Imports DevExpress.ExpressApp.Security

Public Class PurchasesEmpPermission
	Implements IOperationPermission
	Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
		Get
			Return "IsPurchasesEmp"
		End Get
	End Property
End Class

Public Class PurchasesEmpPermissionRequest
	Implements IPermissionRequest
	''' <summary>
	''' Returns the class name, so every request of this type hashes alike and one answer serves
	''' them all.
	''' </summary>
	Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
		Return Me.[GetType]().FullName
	End Function
End Class

Public Class PurchasesEmpPermissionRequestProcessor
	Inherits PermissionRequestProcessorBase(Of PurchasesEmpPermissionRequest)
	Private permissions As IPermissionDictionary
	Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
	Public Overrides Function IsGranted(ByVal permissionRequest As PurchasesEmpPermissionRequest) As Boolean
		'/ Grant a permission request if Type Permission Object for the User has a PurchasesEmpPermission() 
		Return permissions.FindFirst(Of PurchasesEmpPermission)() IsNot Nothing
	End Function
End Class
