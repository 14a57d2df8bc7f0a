' Provides the criteria function GetCurrentUserCompany, which returns the signed-in employee's
' company key for filters. An administrator is detected in two ways: any role with
' IsAdministrative set, or the user name "admin". Both cases get Nothing. The shared constructor
' registers the function once per type load, and calling the empty Register forces that to run.
' getCompany repeats Evaluate's logic but has no Catch.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports System
Imports DevExpress.Data.Filtering
Imports System.Security.Principal
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule

Public Class GetCurrentUserCompany
    Implements DevExpress.Data.Filtering.ICustomFunctionOperator
    Public ReadOnly Property Name() As String Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Name
        Get
            Return "GetCurrentUserCompany"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Evaluate
        Try
            

            Dim isAdminstartor As Boolean = False

            ' For a user who is not a SecuritySystemUser, TryCast gives Nothing, so reading Roles
            ' throws and Evaluate returns Nothing through the Catch.
            Dim roles As DevExpress.Xpo.XPCollection(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole) = TryCast(DevExpress.ExpressApp.SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles

            ' Exit For stops at the first administrative role. With roles Users and then an
            ' administrative one, the flag is set on the second and the loop ends there.
            For Each role As DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole In roles
                If role.IsAdministrative Then
                    isAdminstartor = True
                    Exit For
                End If
            Next

            If Not isAdminstartor AndAlso Not DevExpress.ExpressApp.SecuritySystem.CurrentUserName = "admin" Then
                ' An employee without a company throws here, so Evaluate returns Nothing through
                ' the Catch. Otherwise the company's Guid is returned, and the "admin" user or a
                ' user with an administrative role gets Nothing.
                Dim Company_Id As Guid = CType(SecuritySystem.CurrentUser, HrEmployee).Company.Oid
                If IsNothing(Company_Id) Then
                    Return ""
                Else
                    Return (Company_Id)
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' This is Object because the result may be a Guid or Nothing.
    ''' </summary>
    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements DevExpress.Data.Filtering.ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim Thisinstance As New GetCurrentUserCompany()
        ' Registration is skipped when a function with this name is already known to
        ' CriteriaOperator.
        If CriteriaOperator.GetCustomFunction(Thisinstance.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(Thisinstance)
        End If
    End Sub
    Public Shared Sub Register()
    End Sub
    Public Shared Function getCompany() As Object
        Dim isAdminstartor As Boolean = False

        ' There is no Try here, so a user who is not a SecuritySystemUser, or an employee without
        ' a company, makes this throw to the caller.
        Dim roles As DevExpress.Xpo.XPCollection(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole) = TryCast(DevExpress.ExpressApp.SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles

        For Each role As DevExpress.ExpressApp.Security.Strategy.SecuritySystemRole In roles
            If role.IsAdministrative Then
                isAdminstartor = True
                Exit For
            End If
        Next


        ' This is the same rule as Evaluate: only a non-administrative user other than "admin"
        ' gets a company key.
        If Not isAdminstartor AndAlso Not DevExpress.ExpressApp.SecuritySystem.CurrentUserName = "admin" Then
            Dim Company_Id As Guid = CType(SecuritySystem.CurrentUser, HrEmployee).Company.Oid
            If IsNothing(Company_Id) Then
                Return ""
            Else
                Return (Company_Id)
            End If
        Else
            Return Nothing
        End If

    End Function
End Class
