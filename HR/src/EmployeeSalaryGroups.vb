' A persistent row that stores ten amounts and a text total for one employee within one salary
' calculation. It points to an EmployeeSalaryH header and an HrEmployee. Every setter goes through
' SetPropertyValue, so each change is tracked for saving and raises a change notification. The
' class holds no logic of its own: the amounts, the serial number and the total are all filled in
' by whatever code creates the row.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module

<DefaultClassOptions()>
Public Class EmployeeSalaryGroups
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Plain references with no Association attribute, so the EmployeeSalaryH class shown here
    ''' exposes no collection of these rows; a header has to be queried by this field to find its
    ''' group rows.
    ''' </summary>
    Private _employeeSalaryH As EmployeeSalaryH
    Private _hrEmployee As HrEmployee
    ''' <summary>
    ''' Unlike EmployeeSalaryH, this class never assigns SerialNo itself, so it stays 0 unless a
    ''' caller sets it.
    ''' </summary>
    Private _serialNo As Long

    ''' <summary>
    ''' The ten group amounts are independent Double fields and default to 0 on a new row. Nothing
    ''' in this class links them to each other or to Total.
    ''' </summary>
    Private _amountOfGroup1 As Double
    Private _amountOfGroup2 As Double
    Private _amountOfGroup3 As Double
    Private _amountOfGroup4 As Double
    Private _amountOfGroup5 As Double
    Private _amountOfGroup6 As Double
    Private _amountOfGroup7 As Double
    Private _amountOfGroup8 As Double
    Private _amountOfGroup9 As Double
    Private _amountOfGroup10 As Double
    ''' <summary>
    ''' A String, not a number, so whatever text a caller writes is stored as given. No code here
    ''' adds up the group amounts into it.
    ''' </summary>
    Private _total As String

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property



    Public Property EmployeeSalaryH() As EmployeeSalaryH
        Get
            Return _employeeSalaryH
        End Get
        Set(ByVal Value As EmployeeSalaryH)
            SetPropertyValue(Of EmployeeSalaryH)("EmployeeSalaryH", _employeeSalaryH, Value)
        End Set
    End Property

    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal Value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, Value)
        End Set
    End Property

    ''' <summary>
    ''' Groups 1 and 10 follow the same SetPropertyValue pattern as groups 2 to 9, so all ten
    ''' amounts behave alike for change tracking.
    ''' </summary>
    Public Property AmountOfGroup1() As Double
        Get
            Return _amountOfGroup1
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup1", _amountOfGroup1, Value)
        End Set
    End Property

    Public Property AmountOfGroup2() As Double
        Get
            Return _amountOfGroup2
        End Get
        Set(ByVal value As Double)
            ' Groups 2 to 9 write the field through SetPropertyValue.
            ' Like groups 1 and 10, setting them raises a property-change notification.
            SetPropertyValue(Of Double)("AmountOfGroup2", _amountOfGroup2, value)
        End Set
    End Property

    Public Property AmountOfGroup3() As Double
        Get
            Return _amountOfGroup3
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup3", _amountOfGroup3, value)
        End Set
    End Property


    Public Property AmountOfGroup4() As Double
        Get
            Return _amountOfGroup4
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup4", _amountOfGroup4, value)
        End Set
    End Property

    Public Property AmountOfGroup5() As Double
        Get
            Return _amountOfGroup5
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup5", _amountOfGroup5, value)
        End Set
    End Property

    Public Property AmountOfGroup6() As Double
        Get
            Return _amountOfGroup6
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup6", _amountOfGroup6, value)
        End Set
    End Property

    Public Property AmountOfGroup7() As Double
        Get
            Return _amountOfGroup7
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup7", _amountOfGroup7, value)
        End Set
    End Property

    Public Property AmountOfGroup8() As Double
        Get
            Return _amountOfGroup8
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup8", _amountOfGroup8, value)
        End Set
    End Property

    Public Property AmountOfGroup9() As Double
        Get
            Return _amountOfGroup9
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup9", _amountOfGroup9, value)
        End Set
    End Property

    Public Property AmountOfGroup10() As Double
        Get
            Return _amountOfGroup10
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AmountOfGroup10", _amountOfGroup10, value)
        End Set
    End Property

    ''' <summary>
    ''' Reading Total only returns the stored text. If an amount changes, Total keeps its old value
    ''' until some caller rewrites it.
    ''' </summary>
    Public Property Total() As String
        Get
            Return _total
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Total", _total, value)
        End Set
    End Property


End Class
