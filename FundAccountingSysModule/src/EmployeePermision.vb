' Defines a custom security operation named Employee, together with the request and processor that
' check it. A request carries no data, and its hash object is its type's full name, so every
' EmployeePermissionRequest counts as the same request. The processor grants it when the
' permission dictionary holds at least one EmployeePermission.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.DC
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security
Imports System.Security.Principal
Imports System.Security.Permissions
Public Class EmployeePermission
    Implements IOperationPermission

    Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
        Get
            Return "Employee"
        End Get
    End Property
End Class

Public Class EmployeePermissionRequest
    Implements IPermissionRequest
    ''' <summary>
    ''' Every instance returns the same key, so any cached answer applies to all requests of this
    ''' type.
    ''' </summary>
    Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
        Return Me.GetType().FullName
    End Function
End Class
Public Class EmployeePermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of EmployeePermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As EmployeePermissionRequest) As Boolean
        ' Presence alone decides the result; the request argument is not read.
        Return permissions.FindFirst(Of EmployeePermission)() IsNot Nothing
    End Function
End Class
