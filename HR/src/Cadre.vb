' Defines a persistent grade record that holds its salary accounts, its yearly increment settings
' and several pairs of allowance header and detail (for the grade, son, wife, second wife and tied
' degree), plus a health-insurance header and retirement settings. Each header list is created the
' first time it is read and is narrowed to AllowanceH rows whose Cadre is this grade. Each detail
' list is narrowed to the AllowanceD rows of its chosen header. When a header changes, OnChanged
' clears its detail and filters the detail list again. AfterConstruction numbers new grades, and
' the class-level Appearance rules show or hide fields from stored values.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports FundAccountingSys.Module
''' <summary>
''' These rules match stored numbers and property names written as strings, so renumbering an enum
''' or renaming a target property breaks them without any error. Ratio (2) hides the allowance
''' header and detail, and FixedAllowance (1) hides TheRatio. A new grade starts at 0, which matches
''' neither, so both groups stay visible until a type is chosen. For health insurance, Ratio (0)
''' leaves only the ratio field and Value (1) leaves only the value field. The retirement ratios and
''' tied-degree lookups show only while their flag is true.
''' </summary>
<Appearance("VisibleAllowancesFieldsByYearlyIncrementalType", AppearanceItemType:="ViewItem", TargetItems:="AllowanceDetails , AllowanceHeader", Criteria:="YearlyIncrementType = 2", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0), _
 Appearance("VisibleRatioFieldByYearlyIncrementalType", AppearanceItemType:="ViewItem", TargetItems:="TheRatio", Criteria:="YearlyIncrementType = 1", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0), _
 Appearance("VisibleRatioOfRetriament", AppearanceItemType:="ViewItem", TargetItems:="RatioOfRetirement,RatioOfRetirementFromCompany", Criteria:="CalculatingRetirement = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0), _
 Appearance("VisibleRatioOfHealthInsuranceFromCompany", AppearanceItemType:="ViewItem", TargetItems:="HealthInsuranceFromCompanyValue", Criteria:="HealthInsuranceFromCompanyType = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0), _
 Appearance("VisibleValueOfHealthInsuranceFromCompany", AppearanceItemType:="ViewItem", TargetItems:="HealthInsuranceFromCompanyRatio", Criteria:="HealthInsuranceFromCompanyType = 1", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0), _
 Appearance("VisibleTiedDegree", AppearanceItemType:="ViewItem", TargetItems:="TiedDegreeH,TiedDegreeD", Criteria:="CalculateTiedDegree = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide, Priority:=0)> _
<DefaultClassOptions(), ImageName("BO_Appearance")> _
Public Class Cadre
    Inherits HrBasicDefinitionObject
    ''' <summary>
    ''' The Appearance criteria on the class test these numbers directly, so keep 1 and 2.
    ''' </summary>
    Public Enum YearlyIncrementTypeList
        FixedAllowance = 1
        Ratio = 2
    End Enum

    ''' <summary>
    ''' Ratio is 0, the default of a new grade, so a new grade shows the ratio field first.
    ''' </summary>
    Public Enum HealthInsuranceFromCompanyTypeList
        Ratio = 0
        Value = 1
    End Enum
    ''' <summary>
    ''' The Session passed here is the one each lookup collection below is built on, so lookup items
    ''' come from the same session as this grade.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls AfterConstruction only for a newly created object, not for one loaded from
    ''' storage, so loading a grade keeps its stored SerialNo.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' The base call runs first so its own defaults are in place before SerialNo is set.
        MyBase.AfterConstruction()
        ' Numbers a new grade one past the largest stored SerialNo, e.g. a maximum of 7 gives 8.
        ' CriteriaOperator.And() with no operands applies no filter, so every grade counts. With
        ' no grades MAX yields Nothing, which Visual Basic adds as zero, so the first grade gets
        ' 1.
        SerialNo = CLng(1 + Session.Evaluate(GetType(HR.Cadre), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub
    ''' <summary>
    ''' Each header picks the AllowanceH whose AllowanceD rows are offered for its paired detail. A
    ''' detail chosen under the old header may not belong to the new one, so the detail is cleared
    ''' first and then its list is filtered again. AllowanceHForHealthInsurance has no paired detail
    ''' and therefore no case here.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        ' The base call comes first so the header change is raised before the reset below raises a
        ' change of its own for the detail.
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Without this guard, a change reported while the object is filled from storage would set
        ' its stored detail back to Nothing.
        If IsLoading Then Return
        ' These case strings must match the names given to SetPropertyValue in the setters; a
        ' mismatch makes a header change pass with no reset and no error.
        Select Case propertyName
            Case "AllowanceHeader"
                ' This assignment goes through the detail's setter and re-enters OnChanged with
                ' "AllowanceDetails". No case matches that name, so the re-entry ends there.
                AllowanceDetails = Nothing
                ' If the detail list has never been read, this call returns at once; the list's
                ' getter applies the new header the first time it is read.
                RefreshAvailableAllowanceDetails()
            Case "AllowanceHeaderForSecondWife"
                ' The second-wife pair follows the same clear-then-filter order as the grade's own
                ' pair.
                AllowanceDetailsForSecondWife = Nothing
                RefreshAvailableAllowanceDetailsForSecondWifes()
            Case "AllowanceHeaderForSon"
                ' Clearing comes before refiltering, so the old detail is never left pointing
                ' outside the new header's list.
                AllowanceDetailsForSon = Nothing
                RefreshAvailableAllowanceDetailsForSons()
            Case "AllowanceHeaderForWife"
                ' The same reset applies to the wife pair; the wife's detail lookup is keyed on
                ' AllowanceHeaderForWife.
                AllowanceDetailsForWife = Nothing
                RefreshAvailableAllowanceDetailsForWifes()
            Case "TiedDegreeH"
                ' TiedDegreeD is cleared and its list is filtered again by the new TiedDegreeH,
                ' the same way as the allowance pairs.
                TiedDegreeD = Nothing
                RefreshAvailableAllowanceDForTiedDegreeDs()
        End Select
    End Sub
    ''' <summary>
    ''' Association names must match the ones declared on the other side of each relation.
    ''' </summary>
    <Association("ScaleHs-Cadre")> _
    Public ReadOnly Property ScaleHs() As XPCollection(Of ScaleH)
        Get
            ' The string given to GetCollection must equal the property name, or the collection
            ' will not bind to its association.
            Return GetCollection(Of ScaleH)("ScaleHs")
        End Get
    End Property
    <Association("HrEmployees-Cadre")> _
    Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
        Get
            Return GetCollection(Of HrEmployee)("HrEmployees")
        End Get
    End Property
    ''' <summary>
    ''' The header lookups below do not read this collection; they query AllowanceH by its Cadre.Oid
    ''' member instead.
    ''' </summary>
    <Association("AllowanceHs-Cadre")> _
    Public ReadOnly Property AllowanceHs() As XPCollection(Of AllowanceH)
        Get
            Return GetCollection(Of AllowanceH)("AllowanceHs")
        End Get
    End Property

    <Association("EmployeeContinuousAllowances-Cadre")> _
    Public ReadOnly Property EmployeeContinuousAllowances() As XPCollection(Of EmployeeContinuousAllowance)
        Get
            Return GetCollection(Of EmployeeContinuousAllowance)("EmployeeContinuousAllowances")
        End Get
    End Property
    <Association("EmployeePromotions-Cadre")> _
    Public ReadOnly Property EmployeePromotions() As XPCollection(Of EmployeePromotion)
        Get
            Return GetCollection(Of EmployeePromotion)("EmployeePromotions")
        End Get
    End Property
    Dim _yearlyIncrementType As YearlyIncrementTypeList
    Public Property YearlyIncrementType() As YearlyIncrementTypeList
        Get
            Return _yearlyIncrementType
        End Get
        Set(ByVal value As YearlyIncrementTypeList)
            ' SetPropertyValue stores the value and reports the change under the name given.
            ' OnChanged and the Appearance criteria both depend on that name, so it must equal the
            ' property name.
            SetPropertyValue("YearlyIncrementType", _yearlyIncrementType, value)
        End Set
    End Property
    ''' <summary>
    ''' No range check is made: any Double, including zero or a negative value, is stored as
    ''' entered.
    ''' </summary>
    Dim _theRatio As Double
    ''' <summary>
    ''' Used when YearlyIncrementType is Ratio; the Appearance rules hide it for FixedAllowance.
    ''' </summary>
    Public Property TheRatio() As Double
        Get
            Return _theRatio
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TheRatio", _theRatio, value)
        End Set
    End Property
    Dim _allowanceHeader As AllowanceH
    ''' <summary>
    ''' The DataSourceProperty string must name the lookup property exactly; renaming either side
    ''' breaks the lookup.
    ''' </summary>
    <DataSourceProperty("AvailableAllowanceHeaders")> _
     Public Property AllowanceHeader() As AllowanceH
        Get
            Return _allowanceHeader
        End Get
        Set(ByVal value As AllowanceH)
            ' Setting a new header triggers the "AllowanceHeader" case in OnChanged, which empties
            ' AllowanceDetails before the user picks again.
            SetPropertyValue("AllowanceHeader", _allowanceHeader, value)
        End Set
    End Property
    ''' <summary>
    ''' This stays Nothing until AvailableAllowanceHeaders is first read; each Refresh method checks
    ''' for this and returns early.
    ''' </summary>
    Private fAvailableAllowanceHeaders As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHeaders() As XPCollection(Of AllowanceH)
        Get
            ' The collection is created once per object, but its criteria are applied again on
            ' every read, so the list follows the current state.
            If fAvailableAllowanceHeaders Is Nothing Then
                ' The collection is built on this grade's Session, so the rows it offers belong to
                ' the same session as the grade.
                fAvailableAllowanceHeaders = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHeaders()
            Return fAvailableAllowanceHeaders
        End Get
    End Property
    ''' <summary>
    ''' For example, a grade whose Oid is 5 gets the criteria [Cadre.Oid] = 5, so only headers
    ''' pointing at that grade are listed.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceHeaders()
        If fAvailableAllowanceHeaders Is Nothing Then
            Return
        End If
        ' Offers only AllowanceH rows whose Cadre is this grade.
        fAvailableAllowanceHeaders.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)
    End Sub
    ''' <summary>
    ''' This is cleared by OnChanged whenever AllowanceHeader changes. A detail set directly is not
    ''' checked against the header.
    ''' </summary>
    Dim _allowanceDetails As AllowanceD
    <DataSourceProperty("AvailableAllowanceDetails")> _
    Public Property AllowanceDetails() As AllowanceD
        Get
            Return _allowanceDetails
        End Get
        Set(ByVal value As AllowanceD)
            SetPropertyValue("AllowanceDetails", _allowanceDetails, value)
        End Set
    End Property
    Private fAvailableAllowanceDetails As XPCollection(Of AllowanceD)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDetails() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDetails Is Nothing Then
                fAvailableAllowanceDetails = New XPCollection(Of AllowanceD)(Session)
            End If
            ' Refreshing on every read keeps the list in step with AllowanceHeader even when the
            ' header was set while OnChanged was skipped during loading.
            RefreshAvailableAllowanceDetails()
            Return fAvailableAllowanceDetails
        End Get
    End Property
    ''' <summary>
    ''' Detail choices follow AllowanceHeader. With no header the criteria are removed and every
    ''' AllowanceD is offered. It returns early while the list has never been read, since there is
    ''' nothing to filter yet.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDetails()
        If fAvailableAllowanceDetails Is Nothing Then
            Return
        End If
        ' For example, a header with Oid 12 gives the criteria [AllowanceH.Oid] = 12, so only
        ' details of that header are offered.
        If AllowanceHeader IsNot Nothing Then
            fAvailableAllowanceDetails.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", AllowanceHeader.Oid)
        Else
            ' Clearing the criteria removes the filter entirely; it does not produce an empty
            ' list.
            fAvailableAllowanceDetails.Criteria = Nothing
        End If
    End Sub
    ''' <summary>
    ''' None of the three account properties has a DataSourceProperty, so this class does not narrow
    ''' their lookup.
    ''' </summary>
    Dim _basicSalaryAccount As tblAccount
    Public Property BasicSalaryAccount() As tblAccount
        Get
            Return _basicSalaryAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("BasicSalaryAccount", _basicSalaryAccount, value)
        End Set
    End Property
    Dim _taxAccount As tblAccount
    Public Property TaxAccount() As tblAccount
        Get
            Return _taxAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("TaxAccount", _taxAccount, value)
        End Set
    End Property
    Dim _differenceCurrencyAccount As tblAccount
    Public Property DifferenceCurrencyAccount() As tblAccount
        Get
            Return _differenceCurrencyAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("DifferenceCurrencyAccount", _differenceCurrencyAccount, value)
        End Set
    End Property
    Private _allowanceHeaderForSon As AllowanceH
    <DataSourceProperty("AvailableAllowanceHeaderForSons")> _
    Public Property AllowanceHeaderForSon() As AllowanceH
        Get
            Return _allowanceHeaderForSon
        End Get
        Set(ByVal value As AllowanceH)
            ' This change reaches the "AllowanceHeaderForSon" case in OnChanged, which clears
            ' AllowanceDetailsForSon.
            SetPropertyValue("AllowanceHeaderForSon", _allowanceHeaderForSon, value)
        End Set
    End Property
    Private fAvailableAllowanceHeaderForSons As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHeaderForSons() As XPCollection(Of AllowanceH)
        Get
            If fAvailableAllowanceHeaderForSons Is Nothing Then
                ' The son header list is built once and then refiltered on each read, the same way
                ' as AvailableAllowanceHeaders.
                fAvailableAllowanceHeaderForSons = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHeaderForSons()
            Return fAvailableAllowanceHeaderForSons
        End Get
    End Property
    Private Sub RefreshAvailableAllowanceHeaderForSons()
        If fAvailableAllowanceHeaderForSons Is Nothing Then
            Return
        End If
        ' Offers only AllowanceH rows whose Cadre is this grade.
        fAvailableAllowanceHeaderForSons.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)
    End Sub
    Private _allowanceDetailsForSon As AllowanceD
    <DataSourceProperty("AvailableAllowanceDetailsForSons")> _
    Public Property AllowanceDetailsForSon() As AllowanceD
        Get
            Return _allowanceDetailsForSon
        End Get
        Set(ByVal value As AllowanceD)
            ' This is cleared by OnChanged when AllowanceHeaderForSon changes.
            SetPropertyValue("AllowanceDetailsForSon", _allowanceDetailsForSon, value)
        End Set
    End Property
    Private fAvailableAllowanceDetailsForSons As XPCollection(Of AllowanceD)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDetailsForSons() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDetailsForSons Is Nothing Then
                fAvailableAllowanceDetailsForSons = New XPCollection(Of AllowanceD)(Session)
            End If
            RefreshAvailableAllowanceDetailsForSons()
            Return fAvailableAllowanceDetailsForSons
        End Get
    End Property
    ''' <summary>
    ''' Same rule as RefreshAvailableAllowanceDetails, keyed on AllowanceHeaderForSon; with no
    ''' header every AllowanceD is offered.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDetailsForSons()
        If fAvailableAllowanceDetailsForSons Is Nothing Then
            Return
        End If
        If AllowanceHeaderForSon IsNot Nothing Then
            fAvailableAllowanceDetailsForSons.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", AllowanceHeaderForSon.Oid)
        Else
            fAvailableAllowanceDetailsForSons.Criteria = Nothing
        End If
    End Sub
    Private _allowanceHeaderForWife As AllowanceH
    <DataSourceProperty("AvailableAllowanceHeaderForWifes")> _
    Public Property AllowanceHeaderForWife() As AllowanceH
        Get
            Return _allowanceHeaderForWife
        End Get
        Set(ByVal value As AllowanceH)
            ' A new value here empties AllowanceDetailsForWife through the
            ' "AllowanceHeaderForWife" case in OnChanged.
            SetPropertyValue("AllowanceHeaderForWife", _allowanceHeaderForWife, value)
        End Set
    End Property
    Private fAvailableAllowanceHeaderForWifes As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHeaderForWifes() As XPCollection(Of AllowanceH)
        Get
            If fAvailableAllowanceHeaderForWifes Is Nothing Then
                fAvailableAllowanceHeaderForWifes = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHeaderForWifes()
            Return fAvailableAllowanceHeaderForWifes
        End Get
    End Property
    Private Sub RefreshAvailableAllowanceHeaderForWifes()
        If fAvailableAllowanceHeaderForWifes Is Nothing Then
            Return
        End If
        ' Same [Cadre.Oid] filter as the other header lists, so the wife headers are the same set
        ' of rows as the grade's own headers.
        fAvailableAllowanceHeaderForWifes.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)
    End Sub
    Private _allowanceDetailsForWife As AllowanceD
    <DataSourceProperty("AvailableAllowanceDetailsForWifes")> _
    Public Property AllowanceDetailsForWife() As AllowanceD
        Get
            Return _allowanceDetailsForWife
        End Get
        Set(ByVal value As AllowanceD)
            ' This is cleared by OnChanged whenever AllowanceHeaderForWife changes.
            SetPropertyValue("AllowanceDetailsForWife", _allowanceDetailsForWife, value)
        End Set
    End Property
    Private fAvailableAllowanceDetailsForWifes As XPCollection(Of AllowanceD)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDetailsForWifes() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDetailsForWifes Is Nothing Then
                fAvailableAllowanceDetailsForWifes = New XPCollection(Of AllowanceD)(Session)
            End If
            RefreshAvailableAllowanceDetailsForWifes()
            Return fAvailableAllowanceDetailsForWifes
        End Get
    End Property
    ''' <summary>
    ''' Same rule, keyed on AllowanceHeaderForWife; with no header every AllowanceD is offered.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDetailsForWifes()
        If fAvailableAllowanceDetailsForWifes Is Nothing Then
            Return
        End If
        If AllowanceHeaderForWife IsNot Nothing Then
            fAvailableAllowanceDetailsForWifes.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", AllowanceHeaderForWife.Oid)
        Else
            fAvailableAllowanceDetailsForWifes.Criteria = Nothing
        End If
    End Sub
    ''' <summary>
    ''' The second-wife detail is declared before its header, which has no effect on binding; the
    ''' pairing comes from OnChanged and the detail's Refresh method.
    ''' </summary>
    Dim _allowanceDetailsForSecondWife As AllowanceD
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAllowanceDetailsForSecondWifes")> _
    Public Property AllowanceDetailsForSecondWife() As AllowanceD
        Get
            Return _allowanceDetailsForSecondWife
        End Get
        Set(ByVal value As AllowanceD)
            ' This is cleared by the "AllowanceHeaderForSecondWife" case in OnChanged.
            SetPropertyValue("AllowanceDetailsForSecondWife", _allowanceDetailsForSecondWife, value)
        End Set
    End Property
    Dim _allowanceHeaderForSecondWife As AllowanceH
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAllowanceHeaderForSecondWifes")> _
     Public Property AllowanceHeaderForSecondWife() As AllowanceH
        Get
            Return _allowanceHeaderForSecondWife
        End Get
        Set(ByVal value As AllowanceH)
            ' This pair is hidden from list and lookup-list views and is shown only in detail
            ' views.
            SetPropertyValue("AllowanceHeaderForSecondWife", _allowanceHeaderForSecondWife, value)
        End Set
    End Property
    Private fAvailableAllowanceHeaderForSecondWifes As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHeaderForSecondWifes() As XPCollection(Of AllowanceH)
        Get
            If fAvailableAllowanceHeaderForSecondWifes Is Nothing Then
                fAvailableAllowanceHeaderForSecondWifes = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHeaderForSecondWifes()
            Return fAvailableAllowanceHeaderForSecondWifes
        End Get
    End Property
    Private Sub RefreshAvailableAllowanceHeaderForSecondWifes()
        If fAvailableAllowanceHeaderForSecondWifes Is Nothing Then
            Return
        End If
        ' The second-wife headers are filtered to this grade by the same criteria as the other
        ' header lists.
        fAvailableAllowanceHeaderForSecondWifes.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)
    End Sub
    Private fAvailableAllowanceDetailsForSecondWifes As XPCollection(Of AllowanceD)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceDetailsForSecondWifes() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDetailsForSecondWifes Is Nothing Then
                fAvailableAllowanceDetailsForSecondWifes = New XPCollection(Of AllowanceD)(Session)
            End If
            RefreshAvailableAllowanceDetailsForSecondWifes()
            Return fAvailableAllowanceDetailsForSecondWifes
        End Get
    End Property
    ''' <summary>
    ''' Same rule, keyed on AllowanceHeaderForSecondWife; with no header every AllowanceD is
    ''' offered.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDetailsForSecondWifes()
        If fAvailableAllowanceDetailsForSecondWifes Is Nothing Then
            Return
        End If
        If AllowanceHeaderForSecondWife IsNot Nothing Then
            fAvailableAllowanceDetailsForSecondWifes.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", AllowanceHeaderForSecondWife.Oid)
        Else
            fAvailableAllowanceDetailsForSecondWifes.Criteria = Nothing
        End If
    End Sub
    
    ''' <summary>
    ''' Turning this off only hides RatioOfRetirement and RatioOfRetirementFromCompany; their stored
    ''' values are kept and return when the flag is set again.
    ''' </summary>
    Private _calculatingRetirement As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
      Public Property CalculatingRetirement() As Boolean
        Get
            Return _calculatingRetirement
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculatingRetirement", _calculatingRetirement, value)
        End Set
    End Property
    Dim _ratioOfRetirement As Double
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property RatioOfRetirement() As Double
        Get
            Return _ratioOfRetirement
        End Get
        Set(ByVal value As Double)
            ' No range check is made here or on RatioOfRetirementFromCompany; each Double is
            ' stored as entered.
            SetPropertyValue("RatioOfRetirement", _ratioOfRetirement, value)
        End Set
    End Property
    Dim _ratioOfRetirementFromCompany As Double
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property RatioOfRetirementFromCompany() As Double
        Get
            Return _ratioOfRetirementFromCompany
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("RatioOfRetirementFromCompany", _ratioOfRetirementFromCompany, value)
        End Set
    End Property
    ''' <summary>
    ''' Switching between Ratio and Value only changes which field is visible. The other field keeps
    ''' its stored number, so both can hold values at once.
    ''' </summary>
    Private _healthInsuranceFromCompanyType As HealthInsuranceFromCompanyTypeList
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property HealthInsuranceFromCompanyType() As HealthInsuranceFromCompanyTypeList
        Get
            Return _healthInsuranceFromCompanyType
        End Get
        Set(ByVal value As HealthInsuranceFromCompanyTypeList)
            SetPropertyValue("HealthInsuranceFromCompanyType", _healthInsuranceFromCompanyType, value)
        End Set
    End Property
    Private _healthInsuranceFromCompanyValue As Double
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property HealthInsuranceFromCompanyValue() As Double
        Get
            Return _healthInsuranceFromCompanyValue
        End Get
        Set(ByVal value As Double)
            ' This is shown only when HealthInsuranceFromCompanyType is Value (1).
            SetPropertyValue("HealthInsuranceFromCompanyValue", _healthInsuranceFromCompanyValue, value)
        End Set
    End Property
    Private _healthInsuranceFromCompanyRatio As Double
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property HealthInsuranceFromCompanyRatio() As Double
        Get
            Return _healthInsuranceFromCompanyRatio
        End Get
        Set(ByVal value As Double)
            ' This is shown only when HealthInsuranceFromCompanyType is Ratio (0), which is also
            ' the default for a new grade.
            SetPropertyValue("HealthInsuranceFromCompanyRatio", _healthInsuranceFromCompanyRatio, value)
        End Set
    End Property
    Private _allowanceHForHealthInsurance As AllowanceH
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAllowanceHForHealthInsurances")> _
    Public Property AllowanceHForHealthInsurance() As AllowanceH
        Get
            Return _allowanceHForHealthInsurance
        End Get
        Set(ByVal value As AllowanceH)
            ' OnChanged has no case for this name, so changing it clears nothing else.
            SetPropertyValue("AllowanceHForHealthInsurance", _allowanceHForHealthInsurance, value)
        End Set
    End Property
    Private fAvailableAllowanceHForHealthInsurances As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllowanceHForHealthInsurances() As XPCollection(Of AllowanceH)
        Get
            If fAvailableAllowanceHForHealthInsurances Is Nothing Then
                fAvailableAllowanceHForHealthInsurances = New XPCollection(Of AllowanceH)(Session)
            End If
            ' The list is refiltered on each read, like the other header lists, even though
            ' nothing depends on its selection.
            RefreshAvailableAllowanceHForHealthInsurances()
            Return fAvailableAllowanceHForHealthInsurances
        End Get
    End Property
    ''' <summary>
    ''' Health-insurance headers are filtered to this grade like the others, but there is no paired
    ''' detail, so nothing is cleared here.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceHForHealthInsurances()
        If fAvailableAllowanceHForHealthInsurances Is Nothing Then
            Return
        End If

        fAvailableAllowanceHForHealthInsurances.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)

    End Sub
    ''' <summary>
    ''' Turning this off hides TiedDegreeH and TiedDegreeD but does not clear them, so a chosen pair
    ''' survives the flag being switched off and on.
    ''' </summary>
    Private _calculateTiedDegree As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CalculateTiedDegree() As Boolean
        Get
            Return _calculateTiedDegree
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculateTiedDegree", _calculateTiedDegree, value)
        End Set
    End Property
    Private _tiedDegreeH As AllowanceH
    ''' <summary>
    ''' The DataSourceProperty string carries the spelling AvailableAllwoanceHForTiedDegreeH and
    ''' must match the property below letter for letter.
    ''' </summary>
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAllwoanceHForTiedDegreeH")> _
     Public Property TiedDegreeH() As AllowanceH
        Get
            Return _tiedDegreeH
        End Get
        Set(ByVal value As AllowanceH)
            SetPropertyValue("TiedDegreeH", _tiedDegreeH, value)
        End Set
    End Property
    ''' <summary>
    ''' The field and getter keep the spelling Allwoance, while the Refresh method below is spelled
    ''' Allowance. All three names are used exactly as written.
    ''' </summary>
    Private fAvailableAllwoanceHForTiedDegreeH As XPCollection(Of AllowanceH)
    <Browsable(False)> _
    Public ReadOnly Property AvailableAllwoanceHForTiedDegreeH() As XPCollection(Of AllowanceH)
        Get
            If fAvailableAllwoanceHForTiedDegreeH Is Nothing Then
                fAvailableAllwoanceHForTiedDegreeH = New XPCollection(Of AllowanceH)(Session)
            End If
            RefreshAvailableAllowanceHForTiedDegreeH()
            Return fAvailableAllwoanceHForTiedDegreeH
        End Get
    End Property
    Private Sub RefreshAvailableAllowanceHForTiedDegreeH()
        If fAvailableAllwoanceHForTiedDegreeH Is Nothing Then
            Return
        End If
        ' As with the other headers, tied-degree headers are limited to AllowanceH rows of this
        ' grade.
        fAvailableAllwoanceHForTiedDegreeH.Criteria = CriteriaOperator.Parse("[Cadre.Oid] = ?", Oid)
    End Sub
    Private _tiedDegreeD As AllowanceD
    <VisibleInListView(False), VisibleInLookupListView(False), DataSourceProperty("AvailableAllowanceDForTiedDegreeDs")> _
    Public Property TiedDegreeD() As AllowanceD
        Get
            Return _tiedDegreeD
        End Get
        Set(ByVal value As AllowanceD)
            ' This is cleared through the "TiedDegreeH" case in OnChanged whenever the tied-degree
            ' header changes.
            SetPropertyValue("TiedDegreeD", _tiedDegreeD, value)
        End Set
    End Property
    Private fAvailableAllowanceDForTiedDegreeDs As XPCollection(Of AllowanceD)
    <Browsable(False)> _
   Public ReadOnly Property AvailableAllowanceDForTiedDegreeDs() As XPCollection(Of AllowanceD)
        Get
            If fAvailableAllowanceDForTiedDegreeDs Is Nothing Then
                fAvailableAllowanceDForTiedDegreeDs = New XPCollection(Of AllowanceD)(Session)
            End If
            ' Refreshing on each read keeps the list tied to the current TiedDegreeH, even when no
            ' change event ran.
            RefreshAvailableAllowanceDForTiedDegreeDs()
            Return fAvailableAllowanceDForTiedDegreeDs
        End Get
    End Property
    ''' <summary>
    ''' Same rule, keyed on TiedDegreeH; with no header every AllowanceD is offered.
    ''' </summary>
    Private Sub RefreshAvailableAllowanceDForTiedDegreeDs()
        If fAvailableAllowanceDForTiedDegreeDs Is Nothing Then
            Return
        End If
        If TiedDegreeH IsNot Nothing Then
            ' For example, a TiedDegreeH with Oid 30 limits the choices to AllowanceD rows whose
            ' AllowanceH.Oid is 30.
            fAvailableAllowanceDForTiedDegreeDs.Criteria = CriteriaOperator.Parse("[AllowanceH.Oid] = ?", TiedDegreeH.Oid)
        Else
            fAvailableAllowanceDForTiedDegreeDs.Criteria = Nothing
        End If
    End Sub

End Class
