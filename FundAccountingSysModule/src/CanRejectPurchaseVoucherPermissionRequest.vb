' Defines the RejectVoucher operation permission for purchase vouchers, a request carrying no data
' and a processor that grants it when the permission dictionary contains a
' CanRejectPurchaseVoucherPermission.
Imports DevExpress.ExpressApp.Security

Public Class CanRejectPurchaseVoucherPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "RejectVoucher"
        End Get
    End Property
End Class

Public Class CanRejectPurchaseVoucherPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Every instance gets the same hash because the value is the class's full name.
        Return Me.GetType().FullName
    End Function
End Class

Public Class CanRejectPurchaseVoucherPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of CanRejectPurchaseVoucherPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As CanRejectPurchaseVoucherPermissionRequest) As Boolean
        ' The lookup goes by class, so another permission class that reports the same
        ' RejectVoucher operation does not satisfy this request.
        Dim permission As CanRejectPurchaseVoucherPermission = permissions.FindFirst(Of CanRejectPurchaseVoucherPermission)()
        Return (permission IsNot Nothing)
    End Function
End Class
