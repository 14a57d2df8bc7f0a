' Defines a BSAudit operation permission with its request and processor; a request is granted
' exactly when the permission dictionary contains a BSAuditorPermission.
Imports DevExpress.ExpressApp.Security

Public Class BSAuditorPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "BSAudit"
        End Get
    End Property
End Class

Public Class BSAuditorPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Returning the type name makes all instances of this request hash alike, since the
        ' request carries no data.
        Return Me.GetType().FullName
    End Function
End Class

Public Class BSAuditorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of BSAuditorPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    ''' <summary>
    ''' The grant depends only on finding one BSAuditorPermission; the request argument is unused.
    ''' </summary>
    Public Overrides Function IsGranted(ByVal permissionRequest As BSAuditorPermissionRequest) As Boolean
        Dim permission As BSAuditorPermission = permissions.FindFirst(Of BSAuditorPermission)()
        Return (permission IsNot Nothing)
    End Function
End Class
