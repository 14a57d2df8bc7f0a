' Defines a stored kind of bonus or deduction. It holds an allowance type that encodes sign and
' base, a tax status, calculation flags and a set of ledger references: fund, account, activity,
' cost center, project, fund source, supplier and account reference. The ledger fields are
' chained: OnChanged sends a Supplier change to OnSupplierChanged, whose Account assignment comes
' back into OnChanged and resets AccountRef. AvailableAccountRef supplies the filtered list that
' AccountRef is picked from. Each new instance takes the next SerialNo after the highest stored
' one, and employee bonus and deduction rows link back through a two-sided association.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
<DefaultClassOptions()> _
Public Class BonusesAndDeductionsKind
    Inherits HrBasicDefinitionObject

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Picking a supplier fills Fund and Account. Because that assignment changes Account, it also
    ''' clears AccountRef and runs RefreshAvailableAccountRef, which re-filters its choices.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Property names are matched as literal strings, so renaming Supplier or Account means
        ' changing these cases to match.
        Select Case propertyName
            Case "Supplier"
                OnSupplierChanged()
            Case "Account"
                ' Clearing first stops an AccountRef chosen under the old Account from surviving
                ' the switch; AccountRef has no case here, so this assignment does not recurse.
                AccountRef = Nothing
                RefreshAvailableAccountRef()
        End Select
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Session.Evaluate runs MAX(SerialNo) over all stored rows of this class with an empty
        ' criterion; if the highest is 7, the new object gets 8.
        SerialNo = 1 + Session.Evaluate(GetType(BonusesAndDeductionsKind), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    ''' <summary>
    ''' The association name must match the one on the EmployeeBonusesAndDeductions side, and the
    ''' string given to GetCollection must match this property's name, so that XPO pairs the two
    ''' ends.
    ''' </summary>
    <Association("EmployeeBonusesAndDeductionses-BonusesAndDeductionsKind")> _
    Public ReadOnly Property EmployeeBonusesAndDeductionses() As XPCollection(Of EmployeeBonusesAndDeductions)
        Get
            Return GetCollection(Of EmployeeBonusesAndDeductions)("EmployeeBonusesAndDeductionses")
        End Get
    End Property

    Private _allowanceType As AllowanceTypeList
    <RuleRequiredField("AllowanceTypeOfBonusesRequired", DefaultContexts.Save, "Allowance Type is Required")> _
    Public Property AllowanceType() As AllowanceTypeList
        Get
            Return _allowanceType
        End Get
        Set(ByVal value As AllowanceTypeList)
            SetPropertyValue("AllowanceType", _allowanceType, value)
        End Set
    End Property
    ''' <summary>
    ''' Each Minus member is the negation of its Plus counterpart. The sign separates Minus from
    ''' Plus, and the absolute value 1, 2 or 3 tells Basic, Total and Net apart; for example
    ''' NetMinus is -3 and NetPlus is +3.
    ''' </summary>
    Public Enum AllowanceTypeList
        NetMinus = -3
        TotalMinus = -2
        BasicMinus = -1
        BasicPlus = +1
        TotalPlus = +2
        NetPlus = +3
    End Enum
    ''' <summary>
    ''' Nested in this class, so it is a distinct type from the like-named enum in CityD, even
    ''' though both list Dependent and Exempt.
    ''' </summary>
    Public Enum TaxStatusList
        Dependent
        Exempt
    End Enum
    Private _taxStatus As TaxStatusList
    Public Property TaxStatus() As TaxStatusList
        Get
            Return _taxStatus
        End Get
        Set(ByVal value As TaxStatusList)
            SetPropertyValue("TaxStatus", _taxStatus, value)
        End Set
    End Property


    Private _account As tblAccount
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Account() As tblAccount
        Get
            Return _account
        End Get
        Set(ByVal value As tblAccount)
            ' Going through SetPropertyValue is what raises OnChanged with "Account", which clears
            ' AccountRef and re-filters its choices; writing _account directly would skip both.
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    Private _activity As tblActivity
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Activity() As tblActivity
        Get
            Return _activity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("Activity", _activity, value)
        End Set
    End Property

    Private _supplier As tblSupplier
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Supplier() As tblSupplier
        Get
            Return _supplier
        End Get
        Set(ByVal value As tblSupplier)
            ' Likewise raises OnChanged with "Supplier", which copies the supplier's fund and
            ' account into Fund and Account.
            SetPropertyValue("Supplier", _supplier, value)
        End Set
    End Property
    Private _fund As tblFund
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Fund() As tblFund
        Get
            Return _fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Private _costCenter As tblCostCenter
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property
    Private _project As tblProject
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Project() As tblProject
        Get
            Return _project
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("Project", _project, value)
        End Set
    End Property

    Private _accountRef As BasicDefinitionObject
    ''' <summary>
    ''' DataSourceProperty makes the AccountRef editor offer only the items of AvailableAccountRef
    ''' instead of every stored BasicDefinitionObject.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAccountRef")> _
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _accountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _accountRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Created on the first read of AvailableAccountRef and kept afterwards; until then it is
    ''' Nothing, which RefreshAvailableAccountRef treats as nothing to filter.
    ''' </summary>
    Private fAvailableAccountRef As XPCollection(Of BasicDefinitionObject)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAccountRef() As XPCollection(Of BasicDefinitionObject)
        Get
            If fAvailableAccountRef Is Nothing Then
                fAvailableAccountRef = New XPCollection(Of BasicDefinitionObject)(Session)
            End If
            ' The filter is re-applied on every read, so even the first read, just after the
            ' collection was created unfiltered, returns a list matching the current Account.
            RefreshAvailableAccountRef()
            Return fAvailableAccountRef
        End Get
    End Property

    ''' <summary>
    ''' Re-filters the AccountRef choices for the current Account; an Account change clears
    ''' AccountRef beforehand. Before the list has been read there is nothing to filter yet. With no Account
    ''' set, the list is not filtered.
    ''' </summary>
    Private Sub RefreshAvailableAccountRef()
        If fAvailableAccountRef Is Nothing Then
            Return
        End If
        If Account IsNot Nothing Then
            ' Compares the candidate's tblAccount member Oid with the current Account's Oid, which
            ' is passed as a parameter rather than spliced into the criterion text.
            fAvailableAccountRef.Criteria = CriteriaOperator.Parse("[tblAccount.Oid] = ?", Account.Oid)
        Else
            fAvailableAccountRef.Criteria = Nothing
        End If
    End Sub
    Private _fundSource As tblFundSource
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property FundSource() As tblFundSource
        Get
            Return _fundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("FundSource", _fundSource, value)
        End Set
    End Property


    Private _calculateCurrencyDifference As Boolean
    Public Property CalculateCurrencyDifference() As Boolean
        Get
            Return _calculateCurrencyDifference
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("CalculateCurrencyDifference", _calculateCurrencyDifference, Value)
        End Set
    End Property

    Private _salaryGroup As SalaryGroup
    Public Property SalaryGroup() As SalaryGroup
        Get
            Return _salaryGroup
        End Get
        Set(ByVal Value As SalaryGroup)
            SetPropertyValue("SalaryGroup", _salaryGroup, Value)
        End Set
    End Property

    Private Sub OnSupplierChanged()
        Try
            ' A chosen supplier hands over its own tblFund and tblAccount, and clearing Supplier
            ' clears both. Either way the Account assignment goes through the setter, so
            ' AccountRef is reset as well.
            If Supplier IsNot Nothing Then
                Fund = Supplier.tblFund
                Account = Supplier.tblAccount
            Else
                Fund = Nothing
                Account = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private _calculateAmountDependOnDaysNumber As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateAmountDependOnDaysNumber() As Boolean
        Get
            Return _calculateAmountDependOnDaysNumber
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("CalculateAmountDependOnDaysNumber", _calculateAmountDependOnDaysNumber, Value)
        End Set
    End Property
    Private _doesNotDependOnTheAccountOfEmployee As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DoesNotDependOnTheAccountOfEmployee() As Boolean
        Get
            Return _doesNotDependOnTheAccountOfEmployee
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("DoesNotDependOnTheAccountOfEmployee", _doesNotDependOnTheAccountOfEmployee, Value)
        End Set
    End Property

End Class
