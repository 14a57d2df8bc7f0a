' Defines an ApprovalHistory operation permission, a request type and a processor that grants that
' request whenever its permission dictionary holds an ApprovalHistoryPermission.
Imports DevExpress.ExpressApp.Security

Public Class ApprovalHistoryPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "ApprovalHistory"
        End Get
    End Property
End Class

Public Class ApprovalHistoryPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' The request carries no data, so every instance hashes to the same type name and counts
        ' as the same request.
        Return Me.GetType().FullName
    End Function
End Class

Public Class ApprovalHistoryPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of ApprovalHistoryPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As ApprovalHistoryPermissionRequest) As Boolean
        ' Only whether a permission of this type is present matters; the request argument is never
        ' inspected.
        Dim permission As ApprovalHistoryPermission = permissions.FindFirst(Of ApprovalHistoryPermission)()
        Return (permission IsNot Nothing)
    End Function
End Class
