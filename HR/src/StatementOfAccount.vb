' Records one statement line for an employee: a month, an optional salary header, an action date,
' a free-text type, separate credit and debit amounts, notes and a payment voucher number.
' AfterConstruction gives a new object a provisional serial number and a creation stamp. OnSaving
' replaces the serial number for objects not yet stored, so the number saved is based on rows
' existing at save time. There is no last-update stamp, so CRDate and CRUser describe creation
' only.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo


Imports System.Linq.Expressions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC

<DefaultClassOptions()> _
Public Class StatementOfAccount
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Stored maximum plus one at creation, e.g. 41 gives 42. The creation user comes from the
        ' security system's current user id.
        SerialNo = 1 + Session.Evaluate(GetType(StatementOfAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only unsaved objects are renumbered; later saves of the same record keep its number. For
        ' example, with a provisional number of 42, if another record is saved as 42 meanwhile,
        ' this one is saved as 43.
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(StatementOfAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub


    'Attributes that reference other objects within the lookup objects scope may not be used in Lookups.
    Private _employee As HrEmployee
    ''' <summary>
    ''' A plain reference without an Association attribute, so no XPO association pairs it with a
    ''' collection.
    ''' </summary>
    Public Property Employee() As HrEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property


    Private _salaryMonth As Long
    Public Property SalaryMonth() As Long
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property


    Private _salaryH As EmployeeSalaryH
    ''' <summary>
    ''' Also a plain reference; nothing here checks that the salary header belongs to Employee or to
    ''' SalaryMonth.
    ''' </summary>
    Public Property SalaryH() As EmployeeSalaryH
        Get
            Return _salaryH
        End Get
        Set(ByVal value As EmployeeSalaryH)
            SetPropertyValue("SalaryH", _salaryH, value)
        End Set
    End Property


    Private _actionDate As DateTime
    Public Property ActionDate() As DateTime
        Get
            Return _actionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("ActionDate", _actionDate, value)
        End Set
    End Property


    Private _type As String
    ''' <summary>
    ''' Free text; the class gives it no fixed list of values.
    ''' </summary>
    Public Property Type() As String
        Get
            Return _type
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Type", _type, value)
        End Set
    End Property


    Private _credits As Double
    ''' <summary>
    ''' Credits and Debits are kept in separate fields rather than one signed amount, and this class
    ''' computes no balance from them.
    ''' </summary>
    Public Property Credits() As Double
        Get
            Return _credits
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Credits", _credits, value)
        End Set
    End Property


    Private _debits As Double
    Public Property Debits() As Double
        Get
            Return _debits
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Debits", _debits, value)
        End Set
    End Property


    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property


    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _notes As String
    ''' <summary>
    ''' Hidden from list and lookup list views but still shown in the detail view.
    ''' </summary>
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property

    Private _paymentVoucherNo As Long
    ''' <summary>
    ''' Same visibility as Notes; zero is stored when no voucher number is set.
    ''' </summary>
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property PaymentVoucherNo() As Long
        Get
            Return _paymentVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PaymentVoucherNo", _paymentVoucherNo, value)

        End Set
    End Property




End Class
