' Defines the RMISReport2 operation permission, whose presence in a user's permissions grants
' RMISReport2 requests.
Imports DevExpress.ExpressApp.Security
Public Class RMISReport2Permission
    Implements IOperationPermission

    #Region "IOperationPermission Members"
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "RMISReport2"
        End Get
    End Property
    #End Region
End Class
