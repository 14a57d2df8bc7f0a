' Defines a persistent XPO business object describing one employee fund scheme: how the employee's
' and the company's contributions are expressed (fixed value or ratio, ratio base, allowance
' type), plus the default currency, tax status, accounting links and a collection of EmployeeFundD
' detail rows. AfterConstruction fills the serial number, the default currency and the creation
' and update audit fields when a new object is built, and OnSaving refreshes the update audit
' fields on each save. Class-level Appearance rules lock the audit fields and the Delete action
' permanently. They also disable whichever of the value or ratio editors does not apply to the
' selected fund type.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The criteria 1 = 1 is always true, so SerialNo and the four audit fields are read-only in every
''' view and context; only AfterConstruction and OnSaving write them.
''' </summary>
<Appearance("DisenableFieldsAlwaysH", AppearanceItemType:="ViewItem", TargetItems:="SerialNo,CRDate,CRUser,LUDate,LUUser", Criteria:="1 = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("DisenableDeleteAllFundH", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="1 = 1", Context:="Any", Enabled:=False, Priority:=0)>
<Appearance("HideForEmployeeFundType_value", AppearanceItemType:="ViewItem", TargetItems:="EmployeeFundRatio , EmployeeFundRatioType", Criteria:="EmployeeFundType = 0", Context:="Any", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)>
<Appearance("HideForEmployeeFundType_ratio", AppearanceItemType:="ViewItem", TargetItems:="EmployeeFundValue", Criteria:="EmployeeFundType = 1", Context:="Any", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)>
<Appearance("HideForCompanyFundType_value", AppearanceItemType:="ViewItem", TargetItems:="CompanyFundRatio , CompanyFundRatioType", Criteria:="CompanyFundType = 0", Context:="Any", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)>
<Appearance("HideForCompanyFundType_ratio", AppearanceItemType:="ViewItem", TargetItems:="CompanyFundValue", Criteria:="CompanyFundType = 1", Context:="Any", Enabled:=False, Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)>
<DefaultClassOptions()> <DefaultProperty("NativeName")> _
Public Class EmployeeFundH
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' Runs when a new object is created in code or the UI, not when an existing row is loaded, so
    ''' these defaults do not overwrite stored data.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial number is one more than the largest SerialNo that Session.Evaluate
        ' returns for EmployeeFundH; e.g. existing 1, 2 and 7 give 8. Numbers follow the maximum,
        ' not the row count, so gaps are kept.
        Me.SerialNo = CLng(1 + Session.Evaluate(GetType(EmployeeFundH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' The default currency is the tblCurrency whose HrDefaultCurrency equals 1. If none
        ' matches, FindObject returns Nothing and the required-field rule on EmployeeFundCurrency
        ' blocks saving until one is chosen.
        Me.EmployeeFundCurrency = Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("HrDefaultCurrency = ?", 1))
        ' Audit values are written to the backing fields directly, bypassing SetPropertyValue, so
        ' no change notifications fire during construction; creator and last updater both start as
        ' the current security user.
        Me._cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = DateTime.Now
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
        ' Place here your initialization code.
    End Sub
    ''' <summary>
    ''' Stored by ordinal; the Appearance criteria on the class rely on Value being 0 and Ratio
    ''' being 1.
    ''' </summary>
    Public Enum EmployeeFundTypeList
        Value
        Ratio
    End Enum
    ''' <summary>
    ''' Chosen alongside EmployeeFundRatio when EmployeeFundType is Ratio; the class appearance
    ''' rules disable it when the type is Value.
    ''' </summary>
    Public Enum EmployeeFundRatioTypeList
        OfBasic
        OfTotal
    End Enum
    ''' <summary>
    ''' Unlike the ratio type, the allowance type is not touched by any appearance rule and stays
    ''' editable for both fund types.
    ''' </summary>
    Public Enum EmployeeFundAllowanceTypeList
        Basic
        Total
        Net
    End Enum
    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum
    ''' <summary>
    ''' Same ordinal contract as EmployeeFundTypeList: the CompanyFundType criteria expect Value = 0
    ''' and Ratio = 1.
    ''' </summary>
    Public Enum CompanyFundTypeList
        Value
        Ratio
    End Enum
    Public Enum CompanyFundRatioTypeList
        OfBasic
        OfTotal
    End Enum
    Public Enum CompanyFundAllowanceTypeList
        Basic
        Total
        Net
    End Enum

    ''' <summary>
    ''' Assigned in AfterConstruction and kept read-only in views by the class appearance rule.
    ''' </summary>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _cRDate As DateTime
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' While XPO loads the object from the database, the value goes straight into the
            ' field, skipping change tracking so a freshly loaded object is not marked modified.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            Try
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' XPO calls this before committing the object. It stamps the current user and time as last
    ''' updater, writing the fields directly so no OnChanged round-trip is raised.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

    End Sub

    Private _nativeName As String
    ''' <summary>
    ''' Validation on Save rejects an empty name. NativeName is also the default display property
    ''' used in lookups, per the DefaultProperty attribute on the class.
    ''' </summary>
    <RuleRequiredField("EmployeeFundH_NameIsRequired", DefaultContexts.Save, "Name is Required")> _
    Public Property NativeName As String
        Get
            Return _nativeName
        End Get
        Set(value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property

    Private _forigenName As String
    Public Property ForigenName As String
        Get
            Return _forigenName
        End Get
        Set(value As String)
            SetPropertyValue("ForigenName", _forigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' Selects which of EmployeeFundValue or EmployeeFundRatio (with its ratio type) is editable;
    ''' the other stays visible but disabled, and its stored number is left as it was.
    ''' </summary>
    Private _employeeFundType As EmployeeFundTypeList
    Public Property EmployeeFundType As EmployeeFundTypeList
        Get
            Return _employeeFundType
        End Get
        Set(value As EmployeeFundTypeList)
            SetPropertyValue("EmployeeFundType", _employeeFundType, value)
        End Set
    End Property
    Private _employeeFundValue As Double
    Public Property EmployeeFundValue As Double
        Get
            Return _employeeFundValue
        End Get
        Set(value As Double)
            SetPropertyValue("EmployeeFundValue", _employeeFundValue, value)
        End Set
    End Property
    Private _employeeFundRatio As Double
    Public Property EmployeeFundRatio As Double
        Get
            Return _employeeFundRatio
        End Get
        Set(value As Double)
            SetPropertyValue("EmployeeFundRatio", _employeeFundRatio, value)
        End Set
    End Property
    Private _employeeFundRatioType As EmployeeFundRatioTypeList
    Public Property EmployeeFundRatioType As EmployeeFundRatioTypeList
        Get
            Return _employeeFundRatioType
        End Get
        Set(value As EmployeeFundRatioTypeList)
            SetPropertyValue("EmployeeFundRatioType", _employeeFundRatioType, value)
        End Set
    End Property
    Private _employeeFundAllowanceType As EmployeeFundAllowanceTypeList
    Public Property EmployeeFundAllowanceType As EmployeeFundAllowanceTypeList
        Get
            Return _employeeFundAllowanceType
        End Get
        Set(value As EmployeeFundAllowanceTypeList)
            SetPropertyValue("EmployeeFundAllowanceType", _employeeFundAllowanceType, value)
        End Set
    End Property
    Private _employeeFundCurrency As FundAccountingSys.Module.tblCurrency
    ''' <summary>
    ''' Save fails while this is Nothing, so a new object relies on the default found in
    ''' AfterConstruction or on the user picking a currency.
    ''' </summary>
    <RuleRequiredField("EmployeeFundH_EmployeeIsRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property EmployeeFundCurrency As FundAccountingSys.Module.tblCurrency
        Get
            Return _employeeFundCurrency
        End Get
        Set(value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue("EmployeeFundCurrency", _employeeFundCurrency, value)
        End Set
    End Property
    Private _taxStatus As TaxStatusList
    Public Property TaxStatus As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Company-side counterpart of EmployeeFundType, driving the company value and ratio appearance
    ''' rules the same way.
    ''' </summary>
    Private _companyFundType As CompanyFundTypeList
    Public Property CompanyFundType As CompanyFundTypeList
        Get
            Return _companyFundType
        End Get
        Set(value As CompanyFundTypeList)
            SetPropertyValue("CompanyFundType", _companyFundType, value)
        End Set
    End Property
    Private _companyFundValue As Double
    Public Property CompanyFundValue As Double
        Get
            Return _companyFundValue
        End Get
        Set(value As Double)
            SetPropertyValue("CompanyFundValue", _companyFundValue, value)
        End Set
    End Property
    Private _companyFundRatio As Double
    Public Property CompanyFundRatio As Double
        Get
            Return _companyFundRatio
        End Get
        Set(value As Double)
            SetPropertyValue("CompanyFundRatio", _companyFundRatio, value)
        End Set
    End Property
    Private _companyFundRatioType As CompanyFundRatioTypeList
    Public Property CompanyFundRatioType As CompanyFundRatioTypeList
        Get
            Return _companyFundRatioType
        End Get
        Set(value As CompanyFundRatioTypeList)
            SetPropertyValue("CompanyFundRatioType", _companyFundRatioType, value)
        End Set
    End Property
    Private _companyFundAllowanceType As CompanyFundAllowanceTypeList
    ''' <summary>
    ''' Hidden from list, lookup and detail views, so it keeps its enum default (Basic) unless set
    ''' from code.
    ''' </summary>
    <VisibleInLookupListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInListView(False)> _
    Public Property CompanyFundAllowanceType As CompanyFundAllowanceTypeList
        Get
            Return _companyFundAllowanceType
        End Get
        Set(value As CompanyFundAllowanceTypeList)
            SetPropertyValue("CompanyFundAllowanceType", _companyFundAllowanceType, value)
        End Set
    End Property


    ''' <summary>
    ''' One-to-many link to the EmployeeFundD detail rows; for XPO to pair the two ends, the
    ''' association name must match the one declared on the EmployeeFundD side.
    ''' </summary>
    <Association("EmployeeFundDs-EmployeeFundH")> _
    Public ReadOnly Property EmployeeFundDs() As XPCollection(Of EmployeeFundD)
        Get
            Return GetCollection(Of EmployeeFundD)("EmployeeFundDs")
        End Get
    End Property
    Private _accountOfEmployeeFundH As FundAccountingSys.Module.tblAccount
    ''' <summary>
    ''' This and the following accounting references are hidden in list and lookup views but remain
    ''' editable in the detail view.
    ''' </summary>
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property AccountOfEmployeeFundH As FundAccountingSys.Module.tblAccount
        Get
            Return _accountOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountOfEmployeeFundH", _accountOfEmployeeFundH, value)
        End Set
    End Property
    Private _accountRefOfEmployeeFundH As FundAccountingSys.Module.BasicDefinitionObject
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property AccountRefOfEmployeeFundH As FundAccountingSys.Module.BasicDefinitionObject
        Get
            Return _accountRefOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.BasicDefinitionObject)
            SetPropertyValue("AccountRefOfEmployeeFundH", _accountRefOfEmployeeFundH, value)
        End Set
    End Property
    Private _FundOfEmployeeFundH As FundAccountingSys.Module.tblFund
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property FundOfEmployeeFundH As FundAccountingSys.Module.tblFund
        Get
            Return _FundOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("FundOfEmployeeFundH", _FundOfEmployeeFundH, value)
        End Set
    End Property
    Private _accountForDebitOfEmployeeFundH As FundAccountingSys.Module.tblAccount
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property AccountForDebitOfEmployeeFundH As FundAccountingSys.Module.tblAccount
        Get
            Return _accountForDebitOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountForDebitOfEmployeeFundH", _accountForDebitOfEmployeeFundH, value)
        End Set
    End Property
    Private _accountForCreditOfEmployeeFundH As FundAccountingSys.Module.tblAccount
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property AccountForCreditOfEmployeeFundH As FundAccountingSys.Module.tblAccount
        Get
            Return _accountForCreditOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("AccountForCreditOfEmployeeFundH", _accountForCreditOfEmployeeFundH, value)
        End Set
    End Property
    Private _fundForCreditOfEmployeeFundH As FundAccountingSys.Module.tblFund
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property FundForCreditOfEmployeeFundH As FundAccountingSys.Module.tblFund
        Get
            Return _fundForCreditOfEmployeeFundH
        End Get
        Set(value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("FundForCreditOfEmployeeFundH", _fundForCreditOfEmployeeFundH, value)
        End Set
    End Property
    Private _salaryGroupOfEmployeeFundH As SalaryGroup
    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property SalaryGroupOfEmployeeFundH As SalaryGroup
        Get
            Return _salaryGroupOfEmployeeFundH
        End Get
        Set(value As SalaryGroup)
            SetPropertyValue("SalaryGroupOfEmployeeFundH", _salaryGroupOfEmployeeFundH, value)
        End Set
    End Property
    Private _calculateCurrencyDifferenceOfEmployeeFundH As Boolean

    <VisibleInLookupListView(False)> _
    <VisibleInListView(False)> _
    Public Property CalculateCurrencyDifferenceOfEmployeeFundH As Boolean
        Get
            Return _calculateCurrencyDifferenceOfEmployeeFundH
        End Get
        Set(value As Boolean)
            SetPropertyValue("CalculateCurrencyDifferenceOfEmployeeFundH", _calculateCurrencyDifferenceOfEmployeeFundH, value)
        End Set
    End Property

End Class
