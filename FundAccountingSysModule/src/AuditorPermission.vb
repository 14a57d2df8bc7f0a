' Defines an "Audit" operation permission for XAF security, together with its request and request
' processor. The processor keeps the permission dictionary passed to its constructor. It answers a
' request as granted only if that dictionary contains at least one AuditorPermission, whatever its
' number or position.
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Base

Public Class AuditorPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            ' This value represents the permission operation.
            Return "Audit"
        End Get
    End Property
End Class
Public Class AuditorPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' The full type name is the hash object, so any two AuditorPermissionRequest instances
        ' hash alike.
        Return Me.GetType().FullName
    End Function
End Class
Public Class AuditorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of AuditorPermissionRequest)
    Dim permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As AuditorPermissionRequest) As Boolean
        ' Returns true if the AuditorPermission is granted.
        Return permissions.FindFirst(Of AuditorPermission)() IsNot Nothing

    End Function
End Class
