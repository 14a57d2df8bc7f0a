' Declares the Director role as three cooperating types: a permission whose Operation is
' "Director", a request object, and a processor. A request is granted when the permission
' dictionary passed to the processor contains at least one DirectorPermission.
Imports DevExpress.ExpressApp.Security
Imports System

Public Class DirectorPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "Director"
        End Get
    End Property
End Class
Public Class DirectorPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        ' Every request yields the same type name, so all Director requests compare as one key.
        Return (Me.GetType().FullName)
    End Function
End Class
Public Class DirectorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of DirectorPermissionRequest)
    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As DirectorPermissionRequest) As Boolean
        Return (permissions.FindFirst(Of DirectorPermission)() IsNot Nothing)
    End Function
End Class
