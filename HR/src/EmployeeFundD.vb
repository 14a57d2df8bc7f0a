' Persists one line of an employee fund: an amount in a chosen currency, converted into the fund's
' own currency as Total. Changes of Amount or Currency recompute Total through OnChanged, except
' while loading, and the conversion reads the currency rate of the parent EmployeeFundH. New lines
' get the next table-wide serial, the default currency, the transaction date and creation stamps,
' and each save renews the update stamps. Appearance rules keep audit and derived fields
' read-only, and once salaryMonth is above zero they lock the whole line, including deletion.
Imports System
Imports System.Data.SqlTypes
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.XtraPrinting.Native
Imports FundAccountingSys.Module


''' <summary>
''' The rule with criteria 1 = 1 always disables the audit fields, Total and salaryMonth. The two
''' salaryMonth &gt; 0 rules disable every item and the Delete action.
''' </summary>
<DefaultClassOptions> _
<ConditionalAppearance.Appearance("DisenableFields", AppearanceItemType:="ViewItem", TargetItems:="*", Context:="Any", Criteria:="salaryMonth > 0", Enabled:=False, priority:=0)> _
<ConditionalAppearance.Appearance("DisenableFieldsAlwaysD", AppearanceItemType:="ViewItem", TargetItems:="SerialNo,CRDate,CRUser,LUDate,LUUser,Total,salaryMonth", Context:="Any", Criteria:="1 = 1", Enabled:=False, priority:=0)> _
<ConditionalAppearance.Appearance("DisenableDeleteD", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="salaryMonth > 0", Context:="Any", Enabled:=False, priority:=0)> _
Public Class EmployeeFundD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Skips recalculation while loading, so the stored Total is read back as saved rather than
    ''' recomputed with current rates.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return
        Select Case propertyName
            Case "Currency"
                CalculateTheTotal()
            Case "Amount"
                CalculateTheTotal()
        End Select
    End Sub
    ''' <summary>
    ''' Converts Amount into the fund currency by the ratio of the two HrCurrencyRate values; e.g.
    ''' Amount 100 at rate 2 with a fund rate of 4 gives 200 / 4 = 50. Needs EmployeeFundH and its
    ''' EmployeeFundCurrency whenever Currency is set and Amount is non-zero; otherwise Total is 0
    ''' and the parent is not read.
    ''' </summary>
    Private Sub CalculateTheTotal()
        If Not IsNothing(Currency) And Amount <> 0 Then
            ' Double division is used, so a fund rate of 0 yields an infinite or NaN Total instead
            ' of raising an error.
            Me.Total = (Amount * Currency.HrCurrencyRate) / EmployeeFundH.EmployeeFundCurrency.HrCurrencyRate
        Else
            Me.Total = 0
        End If
    End Sub

    ''' <summary>
    ''' Only the update stamps are renewed, written through backing fields so the LUUser setter is
    ''' bypassed.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Setting Currency here fires OnChanged, but Amount is still 0, so CalculateTheTotal takes the
    ''' zero branch and needs no parent fund yet.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' One above the highest SerialNo over all lines, not per fund; e.g. a highest stored value
        ' of 41 gives 42.
        SerialNo = 1 + Session.Evaluate(GetType(EmployeeFundD), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Currency = Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))
        _CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _CRDate = DateTime.Now
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now
        Me.TransationDate = DateTime.Now
    End Sub
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _CRDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
     Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Dim _CRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
     Public Property CRUser() As SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, value)
        End Set
    End Property

    Dim _LUDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _LUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property

    Dim _LUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While loading, the stored user is kept as is.
            If IsLoading Then
                _LUUser = value
                Return
            End If
            Try
                ' Outside loading, the assigned value is ignored and the current user is stored.
                ' If the lookup fails, the previous user is kept.
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Catch ex As Exception
            End Try
        End Set
    End Property
    Private _employee As HrEmployee
    ''' <summary>
    ''' Saving is refused by validation while Employee is empty.
    ''' </summary>
    <RuleRequiredField("EmployeeFundD_EmployeeIsRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property Employee() As HrEmployee
        Get
            Return _employee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Employee", _employee, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only in views; any value above zero disables every field and the Delete action.
    ''' </summary>
    Dim _SalaryMonth As Integer
    Public Property salaryMonth() As Integer
        Get
            Return _SalaryMonth
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("salaryMonth", _salaryMonth, value)
        End Set
    End Property

    Dim _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _Amount, value)
        End Set
    End Property

    Dim _SharedBy As SharedByList
    Public Property SharedBy() As SharedByList
        Get
            Return _SharedBy
        End Get
        Set(ByVal value As SharedByList)
            SetPropertyValue("SharedBy", _SharedBy, value)
        End Set
    End Property

    Dim _Total As Double
    ''' <summary>
    ''' Set by CalculateTheTotal and read-only in views; a direct assignment is replaced on the next
    ''' Amount or Currency change.
    ''' </summary>
    Public Property Total() As Double
        Get
            Return _Total
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Total", _Total, value)
        End Set
    End Property
    ''' <summary>
    ''' Required on save; changing it recomputes Total.
    ''' </summary>
    Private _currency As tblCurrency
    <RuleRequiredField("EmployeeFundD_CurrencyIsRequired", DefaultContexts.Save, "Currency is Required")> _
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property

    ''' <summary>
    ''' New lines hold OpeningBalance, value 0, because AfterConstruction does not set it.
    ''' </summary>
    Dim _TransactionType As TransactionTypeList
    Public Property TransactionType() As TransactionTypeList
        Get
            Return _TransactionType
        End Get
        Set(ByVal value As TransactionTypeList)
            SetPropertyValue("TransactionType", _TransactionType, value)
        End Set
    End Property

    Dim _transationDate As Date
    Public Property TransationDate() As Date
        Get
            Return _transationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransationDate", _transationDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Parent fund whose EmployeeFundCurrency rate is the divisor in the Total conversion.
    ''' </summary>
    Dim _employeeFundH As EmployeeFundH
    <Association("EmployeeFundDs-EmployeeFundH")> _
    Public Property EmployeeFundH() As EmployeeFundH
        Get
            Return _employeeFundH
        End Get
        Set(ByVal value As EmployeeFundH)
            SetPropertyValue("EmployeeFundH", _employeeFundH, value)
        End Set
    End Property
    Dim _notes As String
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _Notes, value)
        End Set
    End Property
    Dim _automatic As Boolean
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property
    ''' <summary>
    ''' New lines hold Employee, value 0, because SharedBy is not set on construction.
    ''' </summary>
    Public Enum SharedByList
        Employee = 0
        Company = 1
    End Enum
    Public Enum TransactionTypeList
        OpeningBalance = 0
        MonthlyAdded = 1
        withdraw = 2

    End Enum
End Class
