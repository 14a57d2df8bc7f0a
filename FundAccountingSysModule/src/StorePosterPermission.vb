' Defines the IsStorePoster operation permission, whose presence in a user's permissions grants
' store poster requests.
Imports DevExpress.ExpressApp.Security

Public Class StorePosterPermission
    Implements IOperationPermission

#Region "IOperationPermission Members"
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "IsStorePoster"
        End Get
    End Property
#End Region
End Class
