' Grants store poster requests when the permission dictionary given to the constructor holds any
' StorePosterPermission, and denies them otherwise.
Imports DevExpress.ExpressApp.Security

Public Class StorePosterPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of StorePosterPermissionRequest)

    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        MyBase.New()
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As StorePosterPermissionRequest) As Boolean
        ' The request's contents are never examined; only presence matters.
        Return permissions.FindFirst(Of StorePosterPermission)() IsNot Nothing
    End Function
End Class
