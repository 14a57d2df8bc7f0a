' Provides the criteria function GetCurrentUserBranch, which gives the signed-in employee's branch
' key for use in filter strings. The shared constructor registers one instance with
' CriteriaOperator the first time the type is touched. Calling the empty Register method is enough
' to make that happen. Evaluate and getBranch share the same branch lookup.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports System
Imports DevExpress.Data.Filtering
Imports System.Security.Principal
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule

Public Class GetCurrentUserBranch
    Implements DevExpress.Data.Filtering.ICustomFunctionOperator
    Public ReadOnly Property Name() As String Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Name
        Get
            Return "GetCurrentUserBranch"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Evaluate
        Try
            ' The two named accounts get Nothing; every other user is treated as an HrEmployee.
            If Not DevExpress.ExpressApp.SecuritySystem.CurrentUserName = "admin" And Not DevExpress.ExpressApp.SecuritySystem.CurrentUserName = "EXAMPLE\Administrator" Then
                ' The cast throws when the current user is not an HrEmployee, and the Catch then
                ' returns Nothing.
                Dim hremp As Branch = CType(SecuritySystem.CurrentUser, HrEmployee).Branch
                If IsNothing(hremp) Then
                    ' An employee with no branch yields an empty string rather than Nothing.
                    Return ""
                Else
                    Return (hremp.Oid)
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' This is declared as Object because Evaluate returns a Guid, a String or Nothing.
    ''' </summary>
    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements DevExpress.Data.Filtering.ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim Thisinstance As New GetCurrentUserBranch()
        ' Registration is skipped if a function with this name is already registered.
        If CriteriaOperator.GetCustomFunction(Thisinstance.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(Thisinstance)
        End If
    End Sub
    Public Shared Sub Register()
    End Sub
    Public Shared Function getBranch() As Object
        ' Unlike Evaluate, this checks only the "admin" name and has no Catch, so a user who is
        ' not an HrEmployee makes it throw.
        If Not DevExpress.ExpressApp.SecuritySystem.CurrentUserName = "admin" Then
            Dim hremp As Branch = CType(SecuritySystem.CurrentUser, HrEmployee).Branch
            If IsNothing(hremp) Then
                Return ""
            Else
                Return (hremp.Oid)
            End If
        Else
            Return Nothing
        End If
    End Function
End Class
