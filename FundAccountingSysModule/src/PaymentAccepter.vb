' Supplies the PaymentAccepter permission, its request and its processor; the processor answers a
' PaymentAccepterPermissionRequest by looking for any PaymentAccepterPermission among the supplied
' permissions, ignoring the request's own contents.
Imports DevExpress.ExpressApp.Security
Imports System

Public Class PaymentAccepterPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "PaymentAccepter"
        End Get
    End Property
End Class
Public Class PaymentAccepterPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        ' The hash object is the class's full name, so every instance is interchangeable as a
        ' lookup key.
        Return (Me.GetType().FullName)
    End Function
End Class
Public Class PaymentAccepterPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of PaymentAccepterPermissionRequest)
    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As PaymentAccepterPermissionRequest) As Boolean
        ' A dictionary without this permission type yields False.
        Return (permissions.FindFirst(Of PaymentAccepterPermission)() IsNot Nothing)
    End Function
End Class
