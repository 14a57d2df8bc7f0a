' Grants store monitor requests when the permission dictionary given to the constructor holds any
' StoreMonitorPermission, and denies them otherwise.
Imports DevExpress.ExpressApp.Security

Public Class StoreMonitorPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of StoreMonitorPermissionRequest)

    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        MyBase.New()
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As StoreMonitorPermissionRequest) As Boolean
        ' The request's contents are never examined; only presence matters.
        Return permissions.FindFirst(Of StoreMonitorPermission)() IsNot Nothing
    End Function
End Class
