' Describes one allowance line inside an allowance group: an amount or a rate of basic, total or
' net pay, whether it is added or deducted, its tax status and currency, and the account, fund,
' cost center, project, activity and fund source it carries. New records take the next serial
' number after the largest stored one. Two appearance rules show either the amount field or the
' rate fields, depending on ValueType. Picking an Account narrows the AccountRef lookup through
' AvailableAccountRef, and OnChanged drops the old AccountRef so the two stay consistent.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module


''' <summary>
''' With ValueType Ratio (1), only AllowanceRate and RatioType are shown; with Value (0), only
''' AllowanceValue is shown. ValueType defaults to 0, so a new allowance starts with the amount
''' field visible and the rate fields hidden.
''' </summary>
<DefaultClassOptions, ImageName("BO_Sale_Item")> _
<Appearance("ShowRatioAndHideValue", AppearanceItemType:="ViewItem", TargetItems:="AllowanceValue", Criteria:="ValueType = 1", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=1)> _
<Appearance("ShowValueAndHideRatio", AppearanceItemType:="ViewItem", TargetItems:="AllowanceRate, RatioType", Criteria:="ValueType = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=1)> _
Public Class AllowanceD
    Inherits HrBasicDefinitionObject

    Public Sub New(session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '  It is now OK to place your initialization code here.
        ' End If
    End Sub
    ''' <summary>
    ''' XPO runs this only for newly created objects, never for ones loaded from storage, so the
    ''' serial number is assigned once per record.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes the highest SerialNo among stored AllowanceD records and adds one, so a stored
        ' maximum of 41 gives 42. The empty CriteriaOperator.And() applies no filter, so numbering
        ' runs across all allowance groups, not just this line's AllowanceH.
        SerialNo = 1 + Session.Evaluate(GetType(AllowanceD), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Place here your initialization code. 
    End Sub

    ''' <summary>
    ''' The sign says whether the allowance is added (positive) or deducted (negative). The
    ''' magnitude 1, 2 or 3 stands for basic, total or net, the same numbering RatioTypeList uses;
    ''' for example, TotalMinus is -2 and pairs with OfTotal = 2.
    ''' </summary>
    Public Enum AllowanceTypeList
        BasicPlus = 1
        TotalPlus = 2
        NetPlus = 3

        BasicMinus = -1
        TotalMinus = -2
        NetMinus = -3

    End Enum


    Public Enum TaxStatusList
        Dependent = 0
        Exempt = 1
    End Enum

    ''' <summary>
    ''' The numeric values are what the class-level appearance criteria test ("ValueType = 0" and
    ''' "ValueType = 1"), so renumbering them would break which fields are shown.
    ''' </summary>
    Public Enum ValueTypeList
        Value = 0
        Ratio = 1
    End Enum

    ''' <summary>
    ''' Only shown, and so only meaningful, when ValueType is Ratio.
    ''' </summary>
    Public Enum RatioTypeList
        OfBasic = 1
        OfTotal = 2
        OfNet = 3
    End Enum

    Private _calculatingRetirement As Boolean
    Private _salaryGroup As SalaryGroup

    Private _approximationValue As Short
    Private _ratioType As RatioTypeList
    Private _valueType As ValueTypeList
    Private _calculateCurrencyDifference As Boolean
    Private _currency As tblCurrency
    Private _account As tblAccount
    Private _allowanceType As AllowanceTypeList

    Private _allowanceRate As Double
    Private _allowanceValue As Double

    Private _taxStatus As TaxStatusList
    Private _allowanceDescription As String
    Private _allowanceH As AllowanceH

    Private _activity As tblActivity
    Private _fund As tblFund
    Private _costCenter As tblCostCenter
    Private _project As tblProject
    Private _accountRef As BasicDefinitionObject
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    Private _fundSource As tblFundSource


    ''' <summary>
    ''' This is the single-object side of the AllowanceDs-AllowanceH association; assigning it
    ''' places this line in that header's AllowanceDs collection.
    ''' </summary>
    <Association("AllowanceDs-AllowanceH")> _
    Public Property AllowanceH() As AllowanceH
        Get
            Return _allowanceH
        End Get
        Set(ByVal value As AllowanceH)
            SetPropertyValue(Of AllowanceH)("AllowanceH", _allowanceH, value)
        End Set
    End Property

    Public Property AllowanceDescription As String
        Get
            Return _allowanceDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AllowanceDescription", _allowanceDescription, value)
        End Set
    End Property

    Public Property AllowanceValue As Double
        Get
            Return _allowanceValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AllowanceValue", _allowanceValue, value)
        End Set
    End Property
    Public Property AllowanceRate As Double
        Get
            Return _allowanceRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AllowanceRate", _allowanceRate, value)
        End Set
    End Property

    Public Property TaxStatus As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue(Of TaxStatusList)("TaxStatus", _taxStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' GetCollection returns the association list that XPO maintains, not a query run here.
    ''' </summary>
    <Association("EmployeeContinuousAllowances-AllowanceD")> _
    Public ReadOnly Property EmployeeContinuousAllowances() As XPCollection(Of EmployeeContinuousAllowance)
        Get
            Return GetCollection(Of EmployeeContinuousAllowance)("EmployeeContinuousAllowances")
        End Get
    End Property

    Private _allEmployees As XPCollection(Of HrEmployee)
    ''' <summary>
    ''' Every employee, not an association: the nested list AllowanceD_AllEmployees_ListView from
    ''' which employees are picked for this allowance (AddAllowanceToSelectedEmployees).
    ''' </summary>
    Public ReadOnly Property AllEmployees() As XPCollection(Of HrEmployee)
        Get
            ' The list is created once per object and then cached; with no criteria it holds every
            ' HrEmployee in this Session, whatever their link to this allowance.
            If _allEmployees Is Nothing Then
                _allEmployees = New XPCollection(Of HrEmployee)(Session)
            End If
            Return _allEmployees
        End Get
    End Property

    Public Property AllowanceType As AllowanceTypeList
        Get
            Return _allowanceType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue(Of AllowanceTypeList)("AllowanceType", _allowanceType, value)
        End Set
    End Property

    ''' <summary>
    ''' Changing this value clears AccountRef and refilters its lookup (see OnChanged), so assign
    ''' Account before AccountRef, or the reference will be wiped.
    ''' </summary>
    Public Property Account As tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("Account", _account, value)


        End Set
    End Property

    Public Property Currency As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _currency, value)
        End Set
    End Property

    Public Property CalculateCurrencyDifference As Boolean
        Get
            Return _calculateCurrencyDifference
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateCurrencyDifference", _calculateCurrencyDifference, value)
        End Set
    End Property

    Public Property ValueType As ValueTypeList
        Get
            Return _valueType
        End Get
        Set(ByVal value As ValueTypeList)
            SetPropertyValue(Of ValueTypeList)("ValueType", _valueType, value)
        End Set
    End Property

    Public Property RatioType As RatioTypeList
        Get
            Return _ratioType
        End Get
        Set(ByVal value As RatioTypeList)
            SetPropertyValue(Of RatioTypeList)("RatioType", _ratioType, value)
        End Set
    End Property


    ''' <summary>
    ''' Hidden in list and lookup views but still shown in the detail view.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property ApproximationValue As Short
        Get
            Return _approximationValue
        End Get
        Set(ByVal value As Short)
            SetPropertyValue(Of Short)("ApproximationValue", _approximationValue, value)
        End Set
    End Property


    Public Property SalaryGroup() As SalaryGroup
        Get
            Return _salaryGroup
        End Get
        Set(ByVal value As SalaryGroup)
            SetPropertyValue(Of SalaryGroup)("SalaryGroup", _salaryGroup, value)
        End Set
    End Property


    Public Property CalculatingRetirement() As Boolean
        Get
            Return _calculatingRetirement
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculatingRetirement", _calculatingRetirement, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Activity As tblActivity
        Get
            Return _activity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("Activity", _activity, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Fund As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("Fund", _fund, value)
        End Set
    End Property

    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CostCenter As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("CostCenter", _costCenter, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Project As tblProject
        Get
            Return _project
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("Project", _project, value)
        End Set
    End Property

    ''' <summary>
    ''' The lookup editor takes its choices from AvailableAccountRef, so only references tied to the
    ''' current Account are offered; code can still assign any BasicDefinitionObject.
    ''' </summary>
    <DataSourceProperty("AvailableAccountRef")> _
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _accountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _accountRef, value)
        End Set
    End Property
    ''' <summary>
    ''' Browsable(False) keeps this helper list out of the views; it exists only to feed the
    ''' AccountRef lookup.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        Get
            ' The collection is built on first read, and its criteria are reapplied on every read,
            ' so it follows the current Account even if the refresh in OnChanged ran before the
            ' collection existed.
            If fAvailableAccountRef Is Nothing Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property


    ''' <summary>
    ''' Does nothing until AvailableAccountRef has been read once. After that it keeps only objects
    ''' whose tblAccount has the same Oid as Account. With no Account, the filter is removed and
    ''' every BasicDefinitionObject is listed.
    ''' </summary>
    Private Sub RefreshAvailableAccountRef()
        If fAvailableAccountRef Is Nothing Then
            Return
        End If
        If Account IsNot Nothing Then
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount.Oid] = ?", Account.Oid)
        Else
            fAvailableAccountRef.Criteria = Nothing
        End If
    End Sub
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property FundSource As tblFundSource

        Get
            Return _fundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("FundSource", _fundSource, value)
        End Set
    End Property

    ''' <summary>
    ''' The base call runs first so XPO's change tracking still fires. When Account changes, the old
    ''' AccountRef is dropped because it was chosen against the previous account, and the lookup is
    ''' then narrowed to the new one.
    ''' </summary>
    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)

        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Only Account needs handling here; every other property passes through with just the base
        ' behaviour.
        Select Case propertyName
            Case "Account"
                AccountRef = Nothing
                RefreshAvailableAccountRef()
        End Select
    End Sub

End Class
