' Defines the IsStoreMonitor operation permission, whose presence in a user's permissions grants
' store monitor requests.
Imports DevExpress.ExpressApp.Security

Public Class StoreMonitorPermission
    Implements IOperationPermission

#Region "IOperationPermission Members"
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "IsStoreMonitor"
        End Get
    End Property
#End Region
End Class
