' Defines a loan type that employee loan records refer to. It holds an allowance code, a tax
' status, an account, a fund, a fund source and a salary group. AccountRef is picked from
' AvailableAccountRef, a collection created on first read and filtered to the objects linked to
' the selected Account. Changing Account clears AccountRef, except while loading, and refilters
' that list. New records are numbered one past the highest stored SerialNo.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class LoanType
    Inherits HrBasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Only stored rows count toward MAX; for example, a highest stored SerialNo of 12 gives
        ' 13.
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(LoanType), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            ' The refilter also runs while loading, but does nothing until the AvailableAccountRef
            ' getter has built the collection.
            Case "Account"
                ' Drops the previous reference on a user change; a loaded AccountRef is kept.
                If Not IsLoading Then Me.AccountRef = Nothing
                RefreshAvailableAccountRef()
        End Select
    End Sub


    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum

    ''' <summary>
    ''' Loans of this type; each EmployeeLoanH carries the matching LoanType reference.
    ''' </summary>
    <Association("EmployeeLoanHs-LoanType")> _
    Public ReadOnly Property EmployeeLoanHs() As XPCollection(Of EmployeeLoanH)
        Get
            Return GetCollection(Of EmployeeLoanH)("EmployeeLoanHs")
        End Get
    End Property
    ''' <summary>
    ''' Each Minus member is the negation of its Plus counterpart, for example TotalMinus = -2 and
    ''' TotalPlus = 2. The magnitudes 1, 2 and 3 are shared by Basic, Total and Net.
    ''' </summary>
    Public Enum AllowanceTypeList
        NetMinus = -3
        TotalMinus = -2
        BasicMinus = -1
        BasicPlus = 1
        TotalPlus = 2
        NetPlus = 3
    End Enum


    Private _allowanceType As AllowanceTypeList
    Public Property AllowanceType() As AllowanceTypeList
        Get
            Return _allowanceType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue(Of AllowanceTypeList)("AllowanceType", _allowanceType, value)
        End Set
    End Property

    Private _taxStatus As TaxStatusList
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property TaxStatus() As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue(Of TaxStatusList)("TaxStatus", _taxStatus, value)
        End Set
    End Property

    Private _account As tblAccount
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property Account() As tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("Account", _account, value)
        End Set
    End Property

    Private _salaryGroup As SalaryGroup
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property SalaryGroup() As SalaryGroup
        Get
            Return _salaryGroup
        End Get
        Set(ByVal value As SalaryGroup)
            SetPropertyValue(Of SalaryGroup)("SalaryGroup", _salaryGroup, value)
        End Set
    End Property


    Private _accountRef As BasicDefinitionObject
    ''' <summary>
    ''' DataSourceProperty limits the AccountRef lookup to the objects in AvailableAccountRef, so
    ''' that collection's criteria decide the choices.
    ''' </summary>
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    <DataSourceProperty("AvailableAccountRef")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _accountRef
        End Get
        Set(ByVal Val As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _accountRef, Val)
        End Set
    End Property

    Private _calculateCurrencyDifference As Boolean
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property CalculateCurrencyDifference() As Boolean
        Get
            Return _calculateCurrencyDifference
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateCurrencyDifference", _calculateCurrencyDifference, value)
        End Set
    End Property
    Private _Fund As tblFund
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _Fund, value)
        End Set
    End Property
    Private _fundSource As tblFundSource
    <VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property FundSource() As tblFundSource
        Get
            Return _fundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("FundSource", _fundSource, value)
        End Set
    End Property

#Region "AvailableAccountRefCollection"
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    '1 Public
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        'Access Modifier
        Get
            ' Created on first read and kept in the field; until then RefreshAvailableAccountRef
            ' returns early.
            If fAvailableAccountRef Is Nothing Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            ' Refiltered on every read, so the criteria follow the current Account even when
            ' OnChanged ran before the collection existed.
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property
    '2 Private
    Private Sub RefreshAvailableAccountRef()
        ' There is nothing to filter before the getter has built the collection.
        If fAvailableAccountRef Is Nothing Then Return
        If Account IsNot Nothing Then
            ' Keeps only objects whose tblAccount reference has the selected account's Oid, passed
            ' as a parameter rather than written into the string.
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount.Oid] = ?", Account.Oid)
        Else
            ' With no account the criteria are cleared, so all stored BasicDefinitionObject
            ' instances are offered.
            fAvailableAccountRef.Criteria = Nothing
        End If
    End Sub
#End Region

End Class
