' Defines the criteria function CanPostLoadingVoucher, which is True when at least one of the
' current user's roles has PostLoadingVoucher set. The shared constructor registers it, and
' calling the empty Register just ensures that constructor has run before criteria use the name.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base

Public Class CanPostLoadingVoucher
    Implements ICustomFunctionOperator

#Region "ICustomFunctionOperator Members"

    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanPostLoadingVoucher"
        End Get
    End Property
    ''' <summary>
    ''' Returns at the first role that has the flag. Otherwise the loop ends and the result is
    ''' False, which is also the result for a user with no roles. Operands are ignored.
    ''' </summary>
    Public Function Evaluate(ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        For Each i As Object In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
            If (CType(i, ExtendedSecurityRole).PostLoadingVoucher = True) Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(System.Object)
    End Function

#End Region

#Region "Register"
    ''' <summary>
    ''' Adds the instance only when no function of this name is registered yet.
    ''' </summary>
    Shared Sub New()
        Dim instance As New CanPostLoadingVoucher()
        If CriteriaOperator.GetCustomFunction(instance.Name) Is Nothing Then

            CriteriaOperator.RegisterCustomFunction(instance)

        End If
    End Sub

    Public Shared Sub Register()

    End Sub
#End Region
End Class
