' Nine criteria functions, each answering whether the logged-on user may audit one kind of
' voucher, for use by name inside DevExpress criteria expressions. Every class implements
' ICustomFunctionOperator the same way and differs only in its registered name and the role flag
' it reads. Evaluate ignores its operands, walks SecuritySystem.CurrentUser.Roles and returns True
' as soon as any role, cast to ExtendedSecurityRole, has the flag set. Each class's shared
' constructor registers one instance with CriteriaOperator. The empty Register method exists so
' that startup code can call it and force that shared constructor to run before any criterion
' names the function.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.AuditTrail
''' <summary>
''' Grants the bank voucher audit check; a criterion such as "CanAuditBankVoucher()" evaluates to
''' True when any role of the current user has AuditBankVoucher set.
''' </summary>
Public Class CanAuditBankVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    ''' <summary>
    ''' This string is the registration key and the function name written in criteria text, so
    ''' changing it breaks every criterion that uses the old spelling.
    ''' </summary>
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditBankVoucher"
        End Get
    End Property
    ''' <summary>
    ''' Operands are ignored, so the function takes no arguments and its result depends only on the
    ''' current user's roles.
    ''' </summary>
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        ' Requires a logged-on user, because CurrentUser is dereferenced directly, and every role
        ' object must be an ExtendedSecurityRole, since CType raises InvalidCastException on any
        ' other role type.
        For Each role As Object In SecuritySystem.CurrentUser.Roles
            ' One role with the flag is enough: for a user with roles A (flag off) and B (flag
            ' on), the loop returns True at B without looking further.
            If CType(role, ExtendedSecurityRole).AuditBankVoucher Then
                Return True
            End If
        Next
        ' Reached when no role has the flag, including a user with an empty role collection.
        Return False
    End Function

    ''' <summary>
    ''' Declares Object as the result type even though Evaluate always returns a Boolean value.
    ''' </summary>
    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    ''' <summary>
    ''' Runs once per AppDomain, the first time the class is touched, for example through Register
    ''' or through New.
    ''' </summary>
    Shared Sub New()
        Dim func As New CanAuditBankVoucher()
        ' The lookup by name keeps the function from being registered twice if another
        ' registration under the same name already happened.
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    ''' <summary>
    ''' Empty on purpose: calling any shared member triggers the shared constructor above, which
    ''' does the registration.
    ''' </summary>
    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern as CanAuditBankVoucher, reading the AuditComplexPayment flag under the name
''' "CanAuditComplexPaymentVoucher".
''' </summary>
Public Class CanAuditComplexPaymentVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditComplexPaymentVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            ' The flag name drops the word Voucher, unlike the function name, so a search for one
            ' will not find the other.
            If CType(role, ExtendedSecurityRole).AuditComplexPayment Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditComplexPaymentVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditComplexReceipt flag under the name
''' "CanAuditComplexReceiptVoucher".
''' </summary>
Public Class CanAuditComplexReceiptVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditComplexReceiptVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            ' As in the payment variant, the flag name differs from the registered function name.
            If CType(role, ExtendedSecurityRole).AuditComplexReceipt Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditComplexReceiptVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditCreditVoucher flag under the name "CanAuditCreditVoucher".
''' </summary>
Public Class CanAuditCreditVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditCreditVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditCreditVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditCreditVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditDebitVoucher flag under the name "CanAuditDebitVoucher".
''' </summary>
Public Class CanAuditDebitVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditDebitVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditDebitVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditDebitVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditJournalVoucher flag under the name "CanAuditJournalVoucher".
''' </summary>
Public Class CanAuditJournalVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditJournalVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditJournalVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditJournalVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditLoadingVoucher flag under the name "CanAuditLoadingVoucher".
''' </summary>
Public Class CanAuditLoadingVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditLoadingVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditLoadingVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditLoadingVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditObligationVoucher flag under the name
''' "CanAuditObligationVoucher".
''' </summary>
Public Class CanAuditObligationVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditObligationVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditObligationVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditObligationVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    Public Shared Sub Register()
    End Sub
End Class

''' <summary>
''' Same pattern, reading the AuditPaymentVoucher flag under the name "CanAuditPaymentVoucher".
''' </summary>
Public Class CanAuditPaymentVoucher
    Implements ICustomFunctionOperator
    Public Sub New()
    End Sub
    Public ReadOnly Property Name() As String Implements ICustomFunctionOperator.Name
        Get
            Return "CanAuditPaymentVoucher"
        End Get
    End Property
    Public Function Evaluate(ByVal ParamArray operands() As Object) As Object Implements ICustomFunctionOperator.Evaluate

        For Each role As Object In SecuritySystem.CurrentUser.Roles
            If CType(role, ExtendedSecurityRole).AuditPaymentVoucher Then
                Return True
            End If
        Next
        Return False
    End Function

    Public Function ResultType(ByVal ParamArray operands() As Type) As Type Implements ICustomFunctionOperator.ResultType
        Return GetType(Object)
    End Function
    Shared Sub New()
        Dim func As New CanAuditPaymentVoucher()
        If CriteriaOperator.GetCustomFunction(func.Name) Is Nothing Then
            CriteriaOperator.RegisterCustomFunction(func)
        End If
    End Sub

    ''' <summary>
    ''' Each of the nine Register methods must be called for its own class, because calling one does
    ''' not run the other classes' shared constructors.
    ''' </summary>
    Public Shared Sub Register()
    End Sub
End Class
