' Provides the BSTransmitter operation permission together with a request class and a processor;
' IsGranted succeeds when the processor's permission dictionary holds a BSTransmitterPermission.
Imports DevExpress.ExpressApp.Security

Public Class BSTransmitterPermission
    Implements IOperationPermission
    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "BSTransmitter"
        End Get
    End Property
End Class

Public Class BSTransmitterPermissionRequest
    Implements IPermissionRequest
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        ' The request has no fields, so its type name alone identifies it.
        Return Me.GetType().FullName
    End Function
End Class

Public Class BSTransmitterPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of BSTransmitterPermissionRequest)
    ''' <summary>
    ''' The dictionary is supplied at construction, and every IsGranted call reads from it.
    ''' </summary>
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As BSTransmitterPermissionRequest) As Boolean
        ' FindFirst is typed, so only BSTransmitterPermission instances count.
        Dim permission As BSTransmitterPermission = permissions.FindFirst(Of BSTransmitterPermission)()
        Return (permission IsNot Nothing)
    End Function
End Class
