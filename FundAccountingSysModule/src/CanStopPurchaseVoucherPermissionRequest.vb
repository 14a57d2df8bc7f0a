' Defines the StopVoucher operation permission, a request type and a processor that reports the
' request as granted if any CanStopPurchaseVoucherPermission is found in its permission
' dictionary.
Imports DevExpress.ExpressApp.Security

Public Class CanStopPurchaseVoucherPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "StopVoucher"
        End Get
    End Property
End Class

Public Class CanStopPurchaseVoucherPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' Identifies every request of this class by the same string, its full type name.
        Return Me.GetType().FullName
    End Function
End Class

Public Class CanStopPurchaseVoucherPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of CanStopPurchaseVoucherPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As CanStopPurchaseVoucherPermissionRequest) As Boolean
        ' The contents of the request play no part; only the presence of the permission decides.
        Dim permission As CanStopPurchaseVoucherPermission = permissions.FindFirst(Of CanStopPurchaseVoucherPermission)()
        Return permission IsNot Nothing
    End Function
End Class
