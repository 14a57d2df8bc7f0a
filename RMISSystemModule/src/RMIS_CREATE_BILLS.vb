' Holds a request for generating bills: a revenue hierarchy, an area or an all-areas flag,
' customer type and customer, total amount, currency, remark, and linked DomainObj rows. Creator
' and last-update stamps are set at construction and on save. Picking an area sets TEST_VAL, which
' disables ALL_AREA. Ticking ALL_AREA disables the area picker, so only one of the two can be
' used. Saving sets the non-persistent SAVE_VAL, and an appearance rule then disables every view
' item. The SubRevenue and SubSubRevenue lookups are narrowed by REVENUE and SubRevenue through
' lazily built collections.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports System.Runtime.CompilerServices
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Utils
Imports FundAccountingSys.Module.CustomFormatNumberEdit
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
''' <summary>
''' Every view item is disabled once SAVE_VAL is true. SAVE_VAL is not stored, so the lock holds
''' only for the object instance that was just saved; a freshly loaded copy starts with False and is
''' editable again.
''' </summary>
<DefaultClassOptions> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("DisableCreateBillsWhenSavingDone", TargetItems:="*", AppearanceItemType:="ViewItem",
                                                        Criteria:="SAVE_VAL = 1", Context:="Any", Enabled:=False)>
Public Class RMIS_CREATE_BILLS
    Inherits BaseObject
    Public Sub New(ByVal session As Session)

        MyBase.New(session)

    End Sub
    Private fREVENUE As tblRMISRevenue
    <ImmediatePostData()> _
    Public Property REVENUE() As tblRMISRevenue
        Get
            Return fREVENUE
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue(Of tblRMISRevenue)("REVENUE", fREVENUE, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored, so the chosen area lives only in memory. The field is disabled in the detail
    ''' view when ALL_AREA is ticked.
    ''' </summary>
    Private fAreaName As RMISAREANAME
    <ImmediatePostData()> _
    <NonPersistent()>
    <DevExpress.ExpressApp.ConditionalAppearance.Appearance("AreaName_Apperance", Criteria:="ALL_AREA = 1 ", context:="DetailView", Enabled:=False)>
    Public Property AreaName() As RMISAREANAME
        Get
            Return fAreaName
        End Get
        Set(ByVal value As RMISAREANAME)
            SetPropertyValue(Of RMISAREANAME)("AreaName", fAreaName, value)
        End Set
    End Property
    ''' <summary>
    ''' Disabled in the detail view when TEST_VAL is 1, which happens after an area is picked.
    ''' Together with the AreaName rule, this makes the area picker and the all-areas flag mutually
    ''' exclusive.
    ''' </summary>
    Private fALL_AREA As Boolean
    <ImmediatePostData>
    <DevExpress.ExpressApp.ConditionalAppearance.Appearance("ALL_AREA_Apperance", Criteria:="TEST_VAL = 1 ", context:="DetailView", Enabled:=False)>
    Public Property ALL_AREA() As Boolean
        Get
            Return fALL_AREA
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ALL_AREA", fALL_AREA, value)
        End Set
    End Property
    ''' <summary>
    ''' Driven by OnChanged. It is 0 until AreaName is first touched, 1 while an area is selected,
    ''' and 2 after the area is cleared. Only 1 disables ALL_AREA, so clearing the area re-enables
    ''' it.
    ''' </summary>
    Private fTEST_VAL As Int32
    <ImmediatePostData()> _
    Public Property TEST_VAL() As Int32
        Get
            Return fTEST_VAL
        End Get
        Set(ByVal value As Int32)
            SetPropertyValue("TEST_VAL", fTEST_VAL, value)
        End Set
    End Property
    ''' <summary>
    ''' Starts False. OnSaving sets it to True, and it is never persisted.
    ''' </summary>
    Private fSAVE_VAL As Boolean = False
    <ImmediatePostData()>
    <NonPersistent>
    Public Property SAVE_VAL() As Boolean
        Get
            Return fSAVE_VAL
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SAVE_VAL", fSAVE_VAL, value)
        End Set
    End Property
    
    ''' <summary>
    ''' New objects only: the creator and last-update pairs start as the current user and time.
    ''' OnSaving stamps them again.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' AreaName is not stored, so this branch runs only when the area is set in code or through the
    ''' UI, never during loading.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "AreaName"
                If Not IsNothing(AreaName) Then
                    TEST_VAL = 1
                Else
                    TEST_VAL = 2
                End If
        End Select
    End Sub
    Private _cRDate As Date
    <ImmediatePostData()> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <ImmediatePostData()> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private _Remark As String
    <ImmediatePostData()> _
    Public Property Remark() As String
        Get
            Return _Remark
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Remark", _Remark, value)
        End Set
    End Property
    ''' <summary>
    ''' The many side of the DomainObj association. The association name must match the one declared
    ''' on DomainObj for XPO to pair them.
    ''' </summary>
    <Association("DomainObjss-RMIS_CREATE_BILLSS"), ImmediatePostData()> _
    Public ReadOnly Property DomainObjss() As XPCollection(Of DomainObj)
        Get
            Return GetCollection(Of DomainObj)("DomainObjss")
        End Get
    End Property

    ''' <summary>
    ''' SAVE_VAL is set here so the form locks once the batch has been saved. Creator stamps
    ''' are written on the first save only, last-update stamps on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Set before the stamps are written. Because the property is non-persistent, the value
        ' affects only the UI lock, not the database row.
        SAVE_VAL = true
        ' IsNewObject is true only until the first commit, so later saves keep the original
        ' creator.
        If Session.IsNewObject(Me) Then
         CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
         CRDate = Date.Now
        End If
         LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
         LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' The customer category chosen for the bill run.
    ''' </summary>
    Private fCustomersType As CustomerType
    <ImmediatePostData()> _
    Public Property CustomersType() As CustomerType
        Get
            Return fCustomersType
        End Get
        Set(ByVal value As CustomerType)
            SetPropertyValue(Of CustomerType)("CustomersType", fCustomersType, value)
        End Set
    End Property
    ''' <summary>
    ''' Choices come from AvailableRevenue, filtered by REVENUE. Setting SubRevenue re-applies that
    ''' same REVENUE filter.
    ''' </summary>
    Private fSubRevenue As RMISRevenueSub
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableRevenue")> _
    Public Property SubRevenue() As RMISRevenueSub
        Get
            Return fSubRevenue
        End Get
        Set(ByVal value As RMISRevenueSub)
            SetPropertyValue(Of RMISRevenueSub)("SubRevenue", fSubRevenue, value)
            If Not Me.IsLoading And Not Me.IsSaving Then
                RefreshAvailableRevenues()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created on first read and reused; only its criteria changes afterwards.
    ''' </summary>
    Private fAvailableREVENUES As XPCollection(Of RMISRevenueSub)
    <Browsable(False)> _
    Public ReadOnly Property AvailableRevenue() As XPCollection(Of RMISRevenueSub)
        Get

            ' Every read re-applies the REVENUE filter, so the list reflects the REVENUE current
            ' at read time.
            If fAvailableREVENUES Is Nothing Then
                fAvailableREVENUES = New XPCollection(Of RMISRevenueSub)(Session)
            End If
            RefreshAvailableRevenues()
            Return fAvailableREVENUES
        End Get
    End Property
    ''' <summary>
    ''' Does nothing before the list exists. It keeps sub-revenues whose tblRMISRevenue equals
    ''' REVENUE's Oid, and leaves the previous criteria when REVENUE is empty.
    ''' </summary>
    Public Sub RefreshAvailableRevenues()
        If fAvailableREVENUES Is Nothing Then
            Return
        End If

        If Not IsNothing(REVENUE) Then
            fAvailableREVENUES.CriteriaString = "tblRMISRevenue = '" + REVENUE.Oid.ToString + "'"
        End If


    End Sub
    ''' <summary>
    ''' Choices come from AvailableSubSubREVENUES, narrowed by SubRevenue.
    ''' </summary>
    Private fSubSubRevenue As RMISRevenueSubSub
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableSubSubREVENUES")> _
    Public Property SubSubRevenue() As RMISRevenueSubSub
        Get
            Return fSubSubRevenue
        End Get
        Set(ByVal value As RMISRevenueSubSub)
            ' After storing, the sub-sub list filter is re-applied from the current SubRevenue.
            SetPropertyValue(Of RMISRevenueSubSub)("SubSubRevenue", fSubSubRevenue, value)
            If Not Me.IsLoading And Not Me.IsSaving Then
                RefreshAvailableSubSubREVENUES()
            End If
        End Set
    End Property
    Private fAvailableSubSubREVENUES As XPCollection(Of RMISRevenueSubSub)
    <Browsable(False)> _
Public ReadOnly Property AvailableSubSubREVENUES() As XPCollection(Of RMISRevenueSubSub)
        Get

            ' Lazily built, and re-filtered on every read from the current SubRevenue.
            If fAvailableSubSubREVENUES Is Nothing Then
                fAvailableSubSubREVENUES = New XPCollection(Of RMISRevenueSubSub)(Session)
            End If
            RefreshAvailableSubSubREVENUES()
            Return fAvailableSubSubREVENUES
        End Get
    End Property
    ''' <summary>
    ''' No-op before the list exists. It filters on RMISRevenueSub equal to SubRevenue's Oid, and
    ''' leaves the old criteria when SubRevenue is empty.
    ''' </summary>
    Public Sub RefreshAvailableSubSubREVENUES()
        If fAvailableSubSubREVENUES Is Nothing Then
            Return
        End If

        If Not IsNothing(SubRevenue) Then
            fAvailableSubSubREVENUES.CriteriaString = "RMISRevenueSub = '" + SubRevenue.Oid.ToString + "'"
        End If


    End Sub
    Private fCustomer As tblRMISCustomer
    <ImmediatePostData()>
    Public Property Customer() As tblRMISCustomer
        Get
            Return fCustomer
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("Customer", fCustomer, value)
        End Set
    End Property
    ''' <summary>
    ''' The MinValue model default sets the editor's lower bound at 0; the setter itself accepts any
    ''' value.
    ''' </summary>
    Private fTotalAmount As Double
    <ImmediatePostData()>
    <ModelDefault("MinValue", "0")>
    Public Property TotalAmount() As Double
        Get
            Return fTotalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalAmount", fTotalAmount, value)
        End Set
    End Property
    ''' <summary>
    ''' The currency the total amount is expressed in.
    ''' </summary>
    Private fCurrency As tblCurrency
    <ImmediatePostData()>
    Public Property Currency() As tblCurrency
        Get
            Return fCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", fCurrency, value)
        End Set
    End Property
End Class
