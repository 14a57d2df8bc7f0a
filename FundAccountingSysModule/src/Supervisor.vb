' Defines the Supervisor role check: SupervisorPermission names the operation,
' SupervisorPermissionRequest is what callers pass to the security system, and the processor
' grants it when the supplied permission dictionary contains a SupervisorPermission.
Imports DevExpress.ExpressApp.Security
Imports System

Public Class SupervisorPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "Supervisor"
        End Get
    End Property
End Class

Public Class SupervisorPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        ' Returning the full type name gives all Supervisor requests the same hash object.
        Return (Me.GetType().FullName)
    End Function
End Class

Public Class SupervisorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of SupervisorPermissionRequest)
    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As SupervisorPermissionRequest) As Boolean
        ' The request argument is not inspected.
        Return (permissions.FindFirst(Of SupervisorPermission) IsNot Nothing)
    End Function
End Class
