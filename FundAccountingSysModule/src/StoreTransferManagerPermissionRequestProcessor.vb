' Grants store transfer manager requests when the permission dictionary given to the constructor
' holds any StoreTransferManagerPermission, and denies them otherwise.
Imports DevExpress.ExpressApp.Security

Public Class StoreTransferManagerPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of StoreTransferManagerPermissionRequest)

    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        MyBase.New()
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As StoreTransferManagerPermissionRequest) As Boolean
        ' The request's contents are never examined; only presence matters.
        Return permissions.FindFirst(Of StoreTransferManagerPermission)() IsNot Nothing
    End Function
End Class
