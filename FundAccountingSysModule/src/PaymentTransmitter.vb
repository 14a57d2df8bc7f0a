' Pairs a PaymentTransmitter operation permission with a request and processor: when a
' PaymentTransmitterPermissionRequest is checked, the processor grants it only if the permission
' dictionary passed to its constructor holds a PaymentTransmitterPermission.
Imports DevExpress.ExpressApp.Security
Imports System

Public Class PaymentTransmitterPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "PaymentTransmitter"
        End Get
    End Property
End Class
Public Class PaymentTransmitterPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        ' Using the type name makes all requests of this class equal, whatever instance is
        ' created.
        Return (Me.GetType().FullName)
    End Function
End Class
Public Class PaymentTransmitterPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of PaymentTransmitterPermissionRequest)
    ''' <summary>
    ''' Held for the processor's lifetime; IsGranted reads it on every check.
    ''' </summary>
    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As PaymentTransmitterPermissionRequest) As Boolean
        Return (permissions.FindFirst(Of PaymentTransmitterPermission)() IsNot Nothing)
    End Function
End Class
