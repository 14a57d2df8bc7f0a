' Defines the report parameters object that filters a monthly variables report by salary month,
' employee and description keywords. The report framework reads the selected objects and three
' Boolean flags through GetCriteria, which combines them into one filter expression, while
' GetSorting imposes no ordering. GetCriteria stores its partial expressions in the public
' CRITERIA1 to CRITERIA3 properties, resetting them on every call, so their values reflect only
' the most recent call. The constructor turns on all three flags, so a fresh parameters object
' already includes the three fixed keyword matches.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Utils
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Reports


<DevExpress.ExpressApp.DC.DomainComponent()> _
Public Class MonthlyVariablesparameters
    Inherits ReportParametersObjectBase
    ''' <summary>
    ''' The three flags start true, so unless the user clears them, the description filter always
    ''' includes the three fixed keyword matches, even with no allowance, bonus or loan selected.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal reportDataType As Type)
        MyBase.New(objectSpace, reportDataType)
        tax = True
        salary = True
        savingfund = True
    End Sub
    ''' <summary>
    ''' Builds the result as month AND employee AND (any description match). CriteriaOperator.And
    ''' and Or skip Nothing operands, so unselected parameters simply drop out, and with nothing
    ''' selected and every flag off the result is Nothing, meaning no filter.
    ''' </summary>
    Public Overrides Function GetCriteria() As CriteriaOperator
        ' These are properties that outlive the call, so they are cleared first; otherwise a
        ' parameter cleared since the previous call would still contribute its old expression.
        CRITERIA1 = Nothing
        CRITERIA2 = Nothing
        CRITERIA3 = Nothing
        If Not IsNothing(_employeesalaryh) Then
            ' Filters by the month value of the chosen salary header, not by the header itself, so
            ' any record with the same SalaryMonth matches.
            CRITERIA1 = CriteriaOperator.Parse(" [SalaryMonth]=? ", _employeesalaryh.SalaryMonth)
        End If
        If Not IsNothing(_hremployee) Then
            ' Compares the record's HrEmployee against the selected employee's Oid key.
            CRITERIA2 = CriteriaOperator.Parse(" [HrEmployee]=? ", _hremployee.Oid)
        End If
        If Not IsNothing(_allowanced) Then
            ' This assignment starts the OR chain for descriptions. Contains is a substring test,
            ' so a short NativeName also matches longer descriptions that include it.
            CRITERIA3 = CriteriaOperator.Parse(" contains([Description],?) ", _allowanced.NativeName)
        End If
        If Not IsNothing(_bonousesanddeductions) Then
            ' Or-ed onto whatever CRITERIA3 already holds. If no allowance was chosen, CRITERIA3
            ' is Nothing and the bonus match stands alone.
            CRITERIA3 = CriteriaOperator.Or(CRITERIA3, CriteriaOperator.Parse("contains([Description],?) ", _bonousesanddeductions.NativeName))
        End If
        If Not IsNothing(_loan) Then
            CRITERIA3 = CriteriaOperator.Or(CRITERIA3, CriteriaOperator.Parse("contains([Description],?) ", _loan.NativeName))
        End If
        ' Each enabled flag adds a match on a fixed Arabic literal in Description. For example,
        ' with only an employee chosen and only tax on, the result is the employee-Oid test AND
        ' the description containing the tax literal.
        If tax = True Then
            CRITERIA3 = CriteriaOperator.Or(CRITERIA3, CriteriaOperator.Parse("contains([Description],'الضريبة') "))
        End If

        If salary = True Then
            CRITERIA3 = CriteriaOperator.Or(CRITERIA3, CriteriaOperator.Parse("contains([Description],'راتب') "))
        End If
        If savingfund = True Then
            CRITERIA3 = CriteriaOperator.Or(CRITERIA3, CriteriaOperator.Parse("contains([Description],'صندوق توفير') "))
        End If
        ' Month and employee narrow the rows, while CRITERIA3 keeps rows whose description matches
        ' at least one selected item or enabled flag.
        Return CriteriaOperator.And(CRITERIA1, CRITERIA2, CRITERIA3)
    End Function
    Public Overrides Function GetSorting() As SortProperty()
        ' An upper bound of -1 creates a zero-length array, so the report gets an empty sort list
        ' and keeps whatever row order the data source supplies.
        Dim result(-1) As SortProperty
        Return result
    End Function

    ''' <summary>
    ''' When true, GetCriteria adds a description match on a fixed literal. The tax and savingfund
    ''' flags below work the same way, each with its own literal.
    ''' </summary>
    Public Property salary() As Boolean
        Get
            Return _salary
        End Get
        Set(ByVal value As Boolean)
            _salary = value
        End Set
    End Property
    Dim _salary As Boolean
    Public Property tax() As Boolean
        Get
            Return _tax
        End Get
        Set(ByVal value As Boolean)
            _tax = value
        End Set
    End Property
    Dim _tax As Boolean
    Public Property savingfund() As Boolean
        Get
            Return _savingfund
        End Get
        Set(ByVal value As Boolean)
            _savingfund = value
        End Set
    End Property
    Dim _savingfund As Boolean
    ''' <summary>
    ''' Only this header's SalaryMonth is used by GetCriteria.
    ''' </summary>
    Public Property employeesalaryh() As EmployeeSalaryH
        Get
            Return _employeesalaryh
        End Get
        Set(ByVal value As EmployeeSalaryH)
            _employeesalaryh = value
        End Set
    End Property
    Dim _employeesalaryh As EmployeeSalaryH
    Public Property hremployee() As HrEmployee
        Get
            Return _hremployee
        End Get
        Set(ByVal value As HrEmployee)
            _hremployee = value
        End Set
    End Property
    Dim _hremployee As HrEmployee
    ''' <summary>
    ''' The NativeName of the chosen allowance is the text searched for in Description. The
    ''' bonus/deduction kind and loan type properties below are used the same way.
    ''' </summary>
    Public Property allowanced() As AllowanceD
        Get
            Return _allowanced
        End Get
        Set(ByVal value As AllowanceD)
            _allowanced = value
        End Set
    End Property
    Dim _allowanced As AllowanceD
    Public Property bonousesanddeductions() As BonusesAndDeductionsKind
        Get
            Return _bonousesanddeductions
        End Get
        Set(ByVal value As BonusesAndDeductionsKind)
            _bonousesanddeductions = value
        End Set
    End Property
    Dim _bonousesanddeductions As BonusesAndDeductionsKind
    Public Property loan() As LoanType
        Get
            Return _loan
        End Get
        Set(ByVal value As LoanType)
            _loan = value
        End Set
    End Property
    Dim _loan As LoanType
    ''' <summary>
    ''' GetCriteria overwrites CRITERIA1 to CRITERIA3 on every call, so values set from outside are
    ''' discarded before the filter is built.
    ''' </summary>
    Public Property CRITERIA1 As CriteriaOperator
        Get
            Return _CRITERIA1
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA1 = value
        End Set
    End Property
    Dim _CRITERIA1 As CriteriaOperator
    Public Property CRITERIA2 As CriteriaOperator
        Get
            Return _CRITERIA2
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA2 = value
        End Set
    End Property
    Dim _CRITERIA2 As CriteriaOperator
    Public Property CRITERIA3 As CriteriaOperator
        Get
            Return _CRITERIA3
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA3 = value
        End Set
    End Property
    Dim _CRITERIA3 As CriteriaOperator
    Public Property CRITERIA4 As CriteriaOperator
        Get
            Return _CRITERIA4
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA4 = value
        End Set
    End Property
    Dim _CRITERIA4 As CriteriaOperator
    Public Property CRITERIA5 As CriteriaOperator
        Get
            Return _CRITERIA5
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA5 = value
        End Set
    End Property
    Dim _CRITERIA5 As CriteriaOperator
    Public Property CRITERIA6 As CriteriaOperator
        Get
            Return _CRITERIA6
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA6 = value
        End Set
    End Property
    Dim _CRITERIA6 As CriteriaOperator
    Public Property CRITERIA7 As CriteriaOperator
        Get
            Return _CRITERIA7
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA7 = value
        End Set
    End Property
    Dim _CRITERIA7 As CriteriaOperator
    Public Property CRITERIA8 As CriteriaOperator
        Get
            Return _CRITERIA8
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA8 = value
        End Set
    End Property
    Dim _CRITERIA8 As CriteriaOperator
    Public Property CRITERIA9 As CriteriaOperator
        Get
            Return _CRITERIA9
        End Get
        Set(value As CriteriaOperator)
            _CRITERIA9 = value
        End Set
    End Property
    Dim _CRITERIA9 As CriteriaOperator
End Class
