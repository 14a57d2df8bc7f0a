' Defines a supplies-order reject permission, its request and a processor that grants the request
' if a CanRejectSuppliesOrderPermission is present in the supplied permission dictionary.
Imports DevExpress.ExpressApp.Security

Public Class CanRejectSuppliesOrderPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            ' This operation string equals the one returned by CanRejectPurchaseVoucherPermission;
            ' the two processors tell them apart only by their classes.
            Return "RejectVoucher"
        End Get
    End Property
End Class

Public Class CanRejectSuppliesOrderPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class

Public Class CanRejectSuppliesOrderPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of CanRejectSuppliesOrderPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As CanRejectSuppliesOrderPermissionRequest) As Boolean
        ' Searching by type means a purchase-voucher reject permission does not grant this
        ' request.
        Dim permission As CanRejectSuppliesOrderPermission = permissions.FindFirst(Of CanRejectSuppliesOrderPermission)()
        Return permission IsNot Nothing
    End Function
End Class
