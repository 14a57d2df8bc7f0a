' Adds a custom "Approvar" operation permission to XAF security, made of three parts: a permission
' object that carries the operation name, a request type used to ask for it, and a processor. The
' processor keeps the permission dictionary it is given at construction and grants the request
' whenever that dictionary holds any ApprovarPermission.
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Base
Public Class ApprovarPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            ' This value represents the permission operation.
            Return "Approvar"
        End Get
    End Property
End Class
Public Class ApprovarPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Every instance returns the same type name, so all ApprovarPermissionRequest objects
        ' share one hash object.
        Return Me.GetType().FullName
    End Function
End Class
Public Class ApprovarPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of ApprovarPermissionRequest)
    Dim permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As ApprovarPermissionRequest) As Boolean
        ' Returns true if the ApprovarPermission is granted.
        Return permissions.FindFirst(Of ApprovarPermission)() IsNot Nothing

    End Function
End Class
