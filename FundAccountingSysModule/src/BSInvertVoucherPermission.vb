' Declares the InvertVoucher operation permission, its request and a processor that answers the
' request by checking whether any BSInvertVoucherPermission is present in the dictionary it was
' given.
Imports DevExpress.ExpressApp.Security

Public Class BSInvertVoucherPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "InvertVoucher"
        End Get
    End Property
End Class

Public Class BSInvertVoucherPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' All requests of this type share one hash object, the class's full name.
        Return Me.GetType().FullName
    End Function
End Class

Public Class BSInvertVoucherPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of BSInvertVoucherPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As BSInvertVoucherPermissionRequest) As Boolean
        Dim permission As BSInvertVoucherPermission = permissions.FindFirst(Of BSInvertVoucherPermission)()
        ' No permission of that type in the dictionary yields False; one or more yields True.
        Return (permission IsNot Nothing)
    End Function
End Class
