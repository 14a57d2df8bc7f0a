' Defines the Auditor operation permission and the processor that decides Auditor requests: a
' request is granted exactly when the user's permission dictionary holds an AuditorPermission.
Imports DevExpress.ExpressApp.Security
Imports System

<Serializable> _
Public Class AuditorPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "Auditor"
        End Get
    End Property
End Class


Public Class AuditorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of AuditorPermissionRequest)
    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As AuditorPermissionRequest) As Boolean
        ' Only the presence of such a permission matters; its Operation text plays no part in this
        ' check.
        Return (permissions.FindFirst(Of AuditorPermission) IsNot Nothing)
    End Function
End Class
