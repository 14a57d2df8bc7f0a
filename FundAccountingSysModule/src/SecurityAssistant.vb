' Defines two custom XAF operation permissions, StorManager and TopManager, each built from three
' cooperating classes. The permission class is what a role stores. The request class is what code
' asks about. The processor answers a request by looking for that permission type in the user's
' permission dictionary. Only the presence of the type decides the result, so the Operation
' strings are never compared.
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security

Public Class StorManagerPermission
    Implements IOperationPermission
    ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "StorManager"
        End Get
    End Property


End Class

Public Class StorManagerPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Using the type name as the hash object makes every request of this type equal to every
        ' other.
        Return Me.GetType().FullName
    End Function
End Class

Public Class StorManagerPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of StorManagerPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As StorManagerPermissionRequest) As Boolean
        ' Granted when the dictionary holds at least one StorManagerPermission; the request
        ' carries no data to check.
        Return permissions.FindFirst(Of StorManagerPermission)() IsNot Nothing
    End Function
End Class


Public Class TopManagerPermission
    Implements IOperationPermission
    ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "IsTopManager"
        End Get
    End Property


End Class

Public Class TopManagerPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class

Public Class TopManagerPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of TopManagerPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As TopManagerPermissionRequest) As Boolean
        ' Same rule as the StorManager processor, applied to TopManagerPermission.
        Return permissions.FindFirst(Of TopManagerPermission)() IsNot Nothing
    End Function
End Class
