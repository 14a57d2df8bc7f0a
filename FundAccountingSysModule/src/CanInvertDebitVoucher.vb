' Exposes the current user's CanInvertDebitVoucher role flag as a criteria function of the same
' name, which is registered with CriteriaOperator the first time the class is used.
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base


Public Class CanInvertDebitVoucher
    Implements ICustomFunctionOperator

#Region "ICustomFunctionOperator Members"

    Public ReadOnly Property Name() As String Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Name
        Get
            Return "CanInvertDebitVoucher"
        End Get
    End Property

    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements DevExpress.Data.Filtering.ICustomFunctionOperator.Evaluate
        ' Operands are ignored. Returns True at the first role with the flag set, and False
        ' otherwise, including when there are no roles. A role that is not an ExtendedSecurityRole
        ' makes CType throw.
        For Each role In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).CanInvertDebitVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements DevExpress.Data.Filtering.ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

#End Region

    ''' <summary>
    ''' Runs once for the type and skips registration if a function with this name already exists.
    ''' </summary>
    Shared Sub New()
        Dim function_operator As CanInvertDebitVoucher = New CanInvertDebitVoucher()
        If CriteriaOperator.GetCustomFunction(function_operator.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(function_operator)
        End If
    End Sub
    ''' <summary>
    ''' The method is empty, but calling it forces the shared constructor to run, and that
    ''' constructor registers the function.
    ''' </summary>
    Public Shared Sub Register()
    End Sub
End Class
