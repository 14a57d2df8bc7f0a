' Defines a CanStopLoan operation permission for the security system, with a request type and a
' processor that answers it.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security


Public Class CanStopLoanPermissionRequest
         Implements IPermissionRequest
         Public Function GetHashObject() As Object Implements IPermissionRequest.GetHashObject
             ' Every instance returns the same type name, so all such requests are treated as one
             ' and carry no data of their own.
             Return Me.GetType().FullName
         End Function


 End Class

 Public Class CanStopLoanPermission
     Implements IOperationPermission
     Public ReadOnly Property Operation() As String Implements IOperationPermission.Operation
         Get
             Return "CanStopLoan"
         End Get
     End Property
 End Class

 Public Class CanStopLoanPermissionRequestProcessor
         Inherits PermissionRequestProcessorBase(Of CanStopLoanPermissionRequest)
         Private permissions As IPermissionDictionary

         Public Sub New(ByVal permissions As IPermissionDictionary)
             MyBase.New()
             Me.permissions = permissions
         End Sub

         Public Overrides Function IsGranted(ByVal permissionRequest As CanStopLoanPermissionRequest) As Boolean
             ' The request is granted whenever the dictionary holds at least one
             ' CanStopLoanPermission; nothing in the request itself is checked.
             Return Not (permissions.FindFirst(Of CanStopLoanPermission)() Is Nothing)
         End Function


 End Class
