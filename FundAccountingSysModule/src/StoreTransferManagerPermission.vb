' Defines the IsStoreTransferManager operation permission, whose presence in a user's permissions
' grants store transfer manager requests.
Imports DevExpress.ExpressApp.Security

Public Class StoreTransferManagerPermission
    Implements IOperationPermission

    #Region "IOperationPermission Members"
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "IsStoreTransferManager"
        End Get
    End Property
    #End Region
End Class
