' Stores a monthly record for one employee: an amount added, an amount discounted, and the
' previous and current salary, all as Double. Employee number and name are kept as text beside the
' HrEmployee reference, and nothing here keeps them in step with it. SalaryMonth is free text and
' is the record's default property. No value is computed. Each setter goes through
' SetPropertyValue so XPO tracks the change.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security

<DefaultClassOptions, ImageName("BO_PivotChart"), XafDefaultProperty("SalaryMonth")> _
Public Class MonthlyVariables
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    'Data Members For SerialNo Property...
    Private _SerialNo As String
    ''' <summary>
    ''' Text, unlike the numeric SerialNo of the definition classes, and never generated here. It
    ''' compares as a string, so "10" sorts before "9".
    ''' </summary>
    Public Property SerialNo() As String
        Get
            Return _SerialNo
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("SerialNo", _SerialNo, Val)
        End Set
    End Property

    'Data Members For EmployeeNumber Property...
    Private _EmployeeNumber As String
    Public Property EmployeeNumber() As String
        Get
            Return _EmployeeNumber
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("EmployeeNumber", _EmployeeNumber, Val)
        End Set
    End Property

    'Data Members For EmployeeName Property...
    Private _EmployeeName As String
    Public Property EmployeeName() As String
        Get
            Return _EmployeeName
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("EmployeeName", _EmployeeName, Val)
        End Set
    End Property


    'Data Members For HrEmployee Property...
    Private _HrEmployee As HrEmployee
    ''' <summary>
    ''' A plain reference with no Association attribute, so HrEmployee gets no back collection of
    ''' these records.
    ''' </summary>
    Public Property HrEmployee() As HrEmployee
        Get
            Return _HrEmployee
        End Get
        Set(ByVal Val As HrEmployee)
            SetPropertyValue("HrEmployee", _HrEmployee, Val)
        End Set
    End Property

    'Data Members For Description Property...
    Private _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("Description", _Description, Val)
        End Set
    End Property


    'Data Members For SalaryMonth Property...
    Private _SalaryMonth As String
    ''' <summary>
    ''' Free text, so month values are not checked for format or range. XafDefaultProperty makes it
    ''' the caption shown for the record.
    ''' </summary>
    Public Property SalaryMonth() As String
        Get
            Return _SalaryMonth
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("SalaryMonth", _SalaryMonth, Val)
        End Set
    End Property

    'Data Members For AmountAdded Property...
    Private _AmountAdded As Double
    ''' <summary>
    ''' Double is binary floating point, so sums such as 0.1 + 0.2 do not equal 0.3 exactly.
    ''' </summary>
    Public Property AmountAdded() As Double
        Get
            Return _AmountAdded
        End Get
        Set(ByVal Val As Double)
            SetPropertyValue("AmountAdded", _AmountAdded, Val)
        End Set
    End Property

    'Data Members For AmountDiscount Property...
    Private _AmountDiscount As Double
    Public Property AmountDiscount() As Double
        Get
            Return _AmountDiscount
        End Get
        Set(ByVal Val As Double)
            SetPropertyValue("AmountDiscount", _AmountDiscount, Val)
        End Set
    End Property

    'Data Members For PreviousSalary Property...
    Private _PreviousSalary As Double
    Public Property PreviousSalary() As Double
        Get
            Return _PreviousSalary
        End Get
        Set(ByVal Val As Double)
            SetPropertyValue("PreviousSalary", _PreviousSalary, Val)
        End Set
    End Property

    'Data Members For CurrentSalary Property...
    Private _CurrentSalary As Double
    ''' <summary>
    ''' No relation to PreviousSalary, AmountAdded or AmountDiscount is enforced; for example, 1000
    ''' + 50 - 20 is not checked against 1030.
    ''' </summary>
    Public Property CurrentSalary() As Double
        Get
            Return _CurrentSalary
        End Get
        Set(ByVal Val As Double)
            SetPropertyValue("CurrentSalary", _CurrentSalary, Val)
        End Set
    End Property

End Class
