' Supplies the IsBudgetOfficial operation permission, a request that carries no data and a
' processor that grants the request when a BudgetOfficialPermission appears in its dictionary.
Imports DevExpress.ExpressApp.Security

Public Class BudgetOfficialPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "IsBudgetOfficial"
        End Get
    End Property
End Class

Public Class BudgetOfficialPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Keyed by type name, so any two instances of this request are treated as the same
        ' request.
        Return Me.GetType().FullName
    End Function
End Class

Public Class BudgetOfficialPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of BudgetOfficialPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As BudgetOfficialPermissionRequest) As Boolean
        Dim permission As BudgetOfficialPermission = permissions.FindFirst(Of BudgetOfficialPermission)()
        ' Yields True when a permission is found and False when FindFirst returns Nothing.
        Return (permission IsNot Nothing)
    End Function
End Class
