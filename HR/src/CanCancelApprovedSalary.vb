' Exposes a criteria function, CanCancelApprovedSalary, that is true when any role of the current
' user has its CanCancelApprovedSalary flag set. The shared constructor registers it once by name,
' and the empty Register method exists so that calling it runs that constructor.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module

Public Class CanCancelApprovedSalary
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub

    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanCancelApprovedSalary"
        End Get
    End Property

    ''' <summary>
    ''' Operands are ignored. The result depends only on the current user's roles, and the loop
    ''' returns at the first role that grants the flag.
    ''' </summary>
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate
        For Each R As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If R.CanCancelApprovedSalary = True Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As System.Type) As System.Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function

    Shared Sub New()
        Dim func As ICustomFunctionOperator = New CanCancelApprovedSalary()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class
