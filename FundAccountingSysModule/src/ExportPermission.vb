' Defines an Export operation permission for the security system. Given the user's permission
' dictionary, the processor grants an ExportPermissionRequest whenever that dictionary holds at
' least one ExportPermission. Every request returns its type name as its hash key, so all requests
' count as one.
Imports DevExpress.ExpressApp.Security


Public Class ExportPermission
    Implements IOperationPermission

    Public ReadOnly Property Operation As String Implements IOperationPermission.Operation
        Get
            Return "Export"
        End Get
    End Property
End Class

Public Class ExportPermissionRequest
    Implements IPermissionRequest

    Public Overloads Function GetHashObject() As Object _
            Implements IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class

Public Class ExportPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of ExportPermissionRequest)

    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As ExportPermissionRequest) As Boolean
        Return permissions.FindFirst(Of ExportPermission)() IsNot Nothing
    End Function
End Class
