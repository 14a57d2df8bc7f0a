' Stores one saving-fund movement for an employee: an amount, month numbers, a bank account
' number, share values and a movement type, with audit stamps for creation and last update.
' AfterConstruction assigns a provisional serial number and audit data when the object is created.
' OnSaving refreshes the last-update stamp and, for an object not yet stored, recomputes the
' serial number so it is based on the rows present at save time. Amount2 turns the stored Amount
' into a signed figure using SavingFundType.
Imports FundAccountingSys.Module
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Editors
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq.Expressions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC


<DefaultClassOptions()> _
Public Class SavingFund
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Written to the backing fields, so no change notification is raised; these lines run on
        ' every save, whether the object is new or not.
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
        ' For a new object the serial is read again, so a number shown since creation can change.
        ' For example, an object created when the stored maximum was 5 shows 6; if another record
        ' takes 6 before this one is saved, this one is saved as 7.
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(SavingFund), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number, the current stored maximum plus one; OnSaving replaces it for new
        ' objects.
        SerialNo = 1 + Session.Evaluate(GetType(SavingFund), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = Date.Now
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub


    Private _calculated As Boolean
    Private _salaryMonth As Long
    Private _bankAccountNo As String
    Private _amount As Double
    Private _monthNo As Long
    Private _hrEmployee As HrEmployee
    Private _tblAccount As FundAccountingSys.Module.tblAccount
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As DateTime

    Private _cRDate As DateTime


    Private _serialNo As Long
    Private _ForigenName As String
    Private _NativeName As String
    ''' <summary>
    ''' Reference side of the association: assigning an employee adds this record to that employee's
    ''' side of "SavingFunds-HrEmployee", and clearing it removes the record.
    ''' </summary>
    <Association("SavingFunds-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property
    Public Property MonthNo() As Long
        Get
            Return _monthNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("MonthNo", _monthNo, value)
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property
    Public Property BankAccountNo() As String
        Get
            Return _bankAccountNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankAccountNo", _bankAccountNo, value)
        End Set
    End Property
    Public Property SalaryMonth() As Long
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property
    Public Property Calculated() As Boolean
        Get
            Return _calculated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Calculated", _calculated, value)
        End Set
    End Property
    Public Property SerialNo() As Long
        Get
            ' Format yields a four-digit string such as "0007" for 7, and implicit conversion back
            ' to Long returns the plain number 7, so callers receive the number without padding.
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property NativeName() As String
        Get
            Return _NativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _NativeName, value)
        End Set
    End Property
    Public Property ForigenName() As String
        Get
            Return _ForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _ForigenName, value)
        End Set
    End Property
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("tblAccount", _tblAccount, value)
        End Set
    End Property

    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    Private _savingFundEmployeeShareValue As Double
    ''' <summary>
    ''' Hidden from detail, list and lookup views, so users cannot see or edit it in those views.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property SavingFundEmployeeShareValue() As Double
        Get
            Return _savingFundEmployeeShareValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SavingFundEmployeeShareValue", _savingFundEmployeeShareValue, value)
        End Set
    End Property

    Private _savingFundCompanyShareValue As Double
    ''' <summary>
    ''' Same visibility as the employee share: hidden in all three view types.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property SavingFundCompanyShareValue() As Double
        Get
            Return _savingFundCompanyShareValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SavingFundCompanyShareValue", _savingFundCompanyShareValue, value)
        End Set
    End Property


    ''' <summary>
    ''' Stored as the integer values listed, so changing a number alters the meaning of rows already
    ''' saved. A new object starts at 0, which matches none of these members.
    ''' </summary>
    Public Enum SavingFundTypeList
        OpeningBalance = 1
        MonthlyAdded = 2
        withdraw = 3
    End Enum
    Private _savingFundType As SavingFundTypeList
    ''' <summary>
    ''' Hidden from every view type listed, so users do not pick the type there.
    ''' </summary>
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property SavingFundType() As SavingFundTypeList
        Get
            Return _savingFundType
        End Get
        Set(ByVal value As SavingFundTypeList)
            SetPropertyValue("SavingFundType", _savingFundType, value)
        End Set
    End Property
    ''' <summary>
    ''' Computed on each read and not stored: a withdraw becomes negative and every other type stays
    ''' as entered. For example, Amount 250 gives -250 for withdraw, and 250 for OpeningBalance,
    ''' MonthlyAdded or the unset value 0.
    ''' </summary>
    <NonPersistent()> _
    Public ReadOnly Property Amount2() As Double
        Get
            Return If(SavingFundType = SavingFundTypeList.withdraw, Amount * -1, Amount)
        End Get
    End Property

    Private _amount2 As Double

End Class
