' Grants RMISReport2 requests when the permission dictionary given to the constructor holds any
' RMISReport2Permission, and denies them otherwise.
Imports DevExpress.ExpressApp.Security

Public Class RMISReport2PermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of RMISReport2PermissionRequest)

    Private permissions As IPermissionDictionary

    Public Sub New(ByVal permissions As IPermissionDictionary)
        MyBase.New()
        Me.permissions = permissions
    End Sub

    Public Overrides Function IsGranted(ByVal permissionRequest As RMISReport2PermissionRequest) As Boolean
        ' The request's contents are never examined; only presence matters.
        Return permissions.FindFirst(Of RMISReport2Permission)() IsNot Nothing
    End Function
End Class
