' Holds one agreement record that links a customer to a three-level revenue choice (revenue,
' sub-revenue, sub-sub-revenue) and to an area, and keeps creator and last-update stamps. A new
' object numbers itself and stamps the current user and time. Each save refreshes the update
' stamps. Picking REVENUE gives AGREEMENT_ID the next number within that revenue and narrows the
' sub-revenue lookup. Picking SUB_REVENUE narrows the sub-sub lookup in the same way. ServicePrice
' reads the price of the chosen sub-sub revenue, so the levels are meant to be filled from the top
' down.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module
Imports System.Runtime.CompilerServices
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Utils
Imports FundAccountingSys.Module.CustomFormatNumberEdit
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
''' <summary>
''' In the detail view, SUB_REVENUE stays disabled while REVENUE is empty, and SUB_SUB_REVENUE stays
''' disabled while SUB_REVENUE is empty, so the user fills the cascade top-down.
''' </summary>
<DefaultClassOptions> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideSubRevenue1", Criteria:="REVENUE IS Null", Context:="DetailView", TargetItems:="SUB_REVENUE",
    Enabled:=False)> _
<DevExpress.ExpressApp.ConditionalAppearance.Appearance("HideSubSubRevenue1", Criteria:="SUB_REVENUE IS Null", Context:="DetailView", TargetItems:="SUB_SUB_REVENUE",
    Enabled:=False)> _
Public Class RMIS_AGREEMENTS
    Inherits BaseObject
    Public Sub New(ByVal session As Session)

        MyBase.New(session)

    End Sub

    ''' <summary>
    ''' Runs only when a new object is created in code, not when one is loaded. SerialNo becomes the
    ''' highest SerialNo plus one, so a highest of 41 gives 42. AGREEMENT_STATUS starts as True. The
    ''' creator and last-update pairs both start as the current user and the current time.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
          ' Place here your initialization code.
        SerialNo = 1 + Session.Evaluate(GetType(RMIS_AGREEMENTS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
         AGREEMENT_STATUS = True
        ' The user is fetched through this object's own Session, so the reference belongs to the
        ' same unit of work as the agreement.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
    End Sub
    ''' <summary>
    ''' On every save, the last-update user and time are overwritten and the creator pair is left as
    ''' set at construction. SaveVal becomes 1, marking that the record has been through at least
    ''' one save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
        SaveVal = 1

    End Sub
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _SaveVal As Long
    <ImmediatePostData()> _
    Public Property SaveVal() As Long
        Get
            Return _SaveVal
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SaveVal", _SaveVal, value)
        End Set
    End Property
    ''' <summary>
    ''' Field changes made through SetPropertyValue arrive here. Only REVENUE is handled. The
    ''' IsLoading/IsSaving guard keeps AGREEMENT_ID from being renumbered when a stored agreement is
    ''' read back or while it is being written.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName

            Case "REVENUE"
                If Not Me.IsLoading And Not Me.IsSaving Then
                    If Not IsNothing(REVENUE) Then
                        ' The raw query reads stored rows only, so other unsaved agreements in the
                        ' session are not counted. With a stored maximum of 7 for this revenue,
                        ' the new AGREEMENT_ID is 8, which gives a numbering that restarts per
                        ' revenue.
                        Me.AGREEMENT_ID = Session.ExecuteQuery("select MAX(AGREEMENT_ID) from RMIS_AGREEMENTS where REVENUE ='" & REVENUE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0) + 1
                    Else
                        ' Clearing REVENUE resets the per-revenue number to 0.
                        Me.AGREEMENT_ID = 0
                    End If
                End If
        End Select
    End Sub
    Private fBENEFICIARY_NAME_A As String
    <ImmediatePostData()> _
    Public Property BENEFICIARY_NAME_A() As String
        Get
            Return fBENEFICIARY_NAME_A
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BENEFICIARY_NAME_A", fBENEFICIARY_NAME_A, value)
        End Set
    End Property
    Private fBENEFICIARY_NAME_E As String
    <ImmediatePostData()> _
    Public Property BENEFICIARY_NAME_E() As String
        Get
            Return fBENEFICIARY_NAME_E
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("BENEFICIARY_NAME_E", fBENEFICIARY_NAME_E, value)
        End Set
    End Property
    ''' <summary>
    ''' New agreements default to today's date, with no time part.
    ''' </summary>
    Private fAGREEMENT_DATE As Date = Today.Date
    <ImmediatePostData()> _
    Public Property AGREEMENT_DATE() As Date
        Get
            Return fAGREEMENT_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AGREEMENT_DATE", fAGREEMENT_DATE, value)
        End Set
    End Property
    Private fRMIS_CUSTOMER As tblRMISCustomer
    <ImmediatePostData()> _
    Public Property RMIS_CUSTOMER() As tblRMISCustomer
        Get
            Return fRMIS_CUSTOMER
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue(Of tblRMISCustomer)("RMIS_CUSTOMER", fRMIS_CUSTOMER, value)
        End Set
    End Property
    Private fREVENUE As tblRMISRevenue

    <ImmediatePostData()> _
    Public Property REVENUE() As tblRMISRevenue
        Get

            Return fREVENUE
        End Get
        Set(ByVal value As tblRMISRevenue)
            ' The value is stored before the refresh because RefreshAvailableRevenues reads
            ' REVENUE to build its filter.
            SetPropertyValue(Of tblRMISRevenue)("REVENUE", fREVENUE, value)
            If Not Me.IsLoading And Not Me.IsSaving Then
                RefreshAvailableRevenues()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The lookup editor takes its choices from AvailableRevenue, which is filtered by the current
    ''' REVENUE.
    ''' </summary>
    Private fSUB_REVENUE As RMISRevenueSub
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableRevenue")> _
    Public Property SUB_REVENUE() As RMISRevenueSub
        Get
            Return fSUB_REVENUE
        End Get
        Set(ByVal value As RMISRevenueSub)
            SetPropertyValue(Of RMISRevenueSub)("SUB_REVENUE", fSUB_REVENUE, value)
            If Not Me.IsLoading And Not Me.IsSaving Then
                RefreshAvailableSubSubREVENUES()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Created on first read against this session and reused afterwards; its criteria are rewritten
    ''' as REVENUE changes.
    ''' </summary>
    Private fAvailableREVENUES As XPCollection(Of RMISRevenueSub)
    <Browsable(False)> _
Public ReadOnly Property AvailableRevenue() As XPCollection(Of RMISRevenueSub)
        Get

            ' Each read of AvailableRevenue re-applies the filter, so the list always matches the
            ' REVENUE current at read time, even if the setter's refresh was skipped during
            ' loading.
            If fAvailableREVENUES Is Nothing Then
                fAvailableREVENUES = New XPCollection(Of RMISRevenueSub)(Session)
            End If
            RefreshAvailableRevenues()
            Return fAvailableREVENUES
        End Get
    End Property
    ''' <summary>
    ''' Does nothing until AvailableRevenue has been read once. It then keeps only sub-revenues
    ''' whose tblRMISRevenue matches REVENUE's Oid. With REVENUE empty, the criteria is left
    ''' unchanged, so the list keeps its last filter, or shows every sub-revenue if no filter was
    ''' ever set.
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
    ''' Choices come from AvailableSubSubREVENUES, which is narrowed by SUB_REVENUE.
    ''' </summary>
    Private fSUB_SUB_REVENUE As RMISRevenueSubSub

    <ImmediatePostData()> _
    <DataSourceProperty("AvailableSubSubREVENUES")> _
    Public Property SUB_SUB_REVENUE() As RMISRevenueSubSub
        Get
            Return fSUB_SUB_REVENUE
        End Get
        Set(ByVal value As RMISRevenueSubSub)
            SetPropertyValue(Of RMISRevenueSubSub)("SUB_SUB_REVENUE", fSUB_SUB_REVENUE, value)

        End Set
    End Property


    ''' <summary>
    ''' Created lazily like the sub-revenue list; its filter follows SUB_REVENUE.
    ''' </summary>
    Private fAvailableSubSubREVENUES As XPCollection(Of RMISRevenueSubSub)
    <Browsable(False)> _
Public ReadOnly Property AvailableSubSubREVENUES() As XPCollection(Of RMISRevenueSubSub)
        Get

            If fAvailableSubSubREVENUES Is Nothing Then
                fAvailableSubSubREVENUES = New XPCollection(Of RMISRevenueSubSub)(Session)
            End If
            RefreshAvailableSubSubREVENUES()
            Return fAvailableSubSubREVENUES
        End Get
    End Property
    ''' <summary>
    ''' Same pattern one level down. It is a no-op before the list exists, filters sub-sub revenues
    ''' on RMISRevenueSub equal to SUB_REVENUE's Oid, and leaves the old criteria in place when
    ''' SUB_REVENUE is empty.
    ''' </summary>
    Public Sub RefreshAvailableSubSubREVENUES()
        If fAvailableSubSubREVENUES Is Nothing Then
            Return
        End If

        If Not IsNothing(SUB_REVENUE) Then
            fAvailableSubSubREVENUES.CriteriaString = "RMISRevenueSub = '" + SUB_REVENUE.Oid.ToString + "'"
        End If



    End Sub
    ''' <summary>
    ''' Numbered per revenue by OnChanged, unlike SerialNo, which runs across all agreements.
    ''' </summary>
    Private fAGREEMENT_ID As Integer
    <ImmediatePostData()> _
    Public Property AGREEMENT_ID() As Integer
        Get
            Return fAGREEMENT_ID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("AGREEMENT_ID", fAGREEMENT_ID, value)
        End Set
    End Property
    Private fPRE_AGREEMENT_ID As String
    <ImmediatePostData()> _
    Public Property PRE_AGREEMENT_ID() As String
        Get
            Return fPRE_AGREEMENT_ID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PRE_AGREEMENT_ID", fPRE_AGREEMENT_ID, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored; the setter copies the chosen area's AreaName into the stored AREA_NAM.
    ''' </summary>
    Private fAREA As RMISAREANAME
    <NonPersistent()> _
    Public Property AREA() As RMISAREANAME
        Get
            If (IsNothing(AREA) And Not String.IsNullOrEmpty(AREA_NAM)) Then
                AREA = Session.FindObject(Of RMISAREANAME)(CriteriaOperator.Parse("AreaName = ?", AREA_NAM))
            Else
                AREA = fAREA
            End If

        End Get
        Set(ByVal value As RMISAREANAME)
            SetPropertyValue(Of RMISAREANAME)("AREA", fAREA, value)
            ' Clearing AREA also clears AREA_NAM, so the stored name never outlives the selection.
            If Not IsNothing(fAREA) Then
                AREA_NAM = fAREA.AreaName
            Else
                AREA_NAM = Nothing
            End If
        End Set
    End Property
    ''' <summary>
    ''' The persisted text form of the area, written by the AREA setter from RMISAREANAME.AreaName.
    ''' </summary>
    Private fAREA_NAM As String
    <ImmediatePostData()> _
    Public Property AREA_NAM() As String
        Get
            Return fAREA_NAM
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AREA_NAM", fAREA_NAM, value)
        End Set
    End Property
    Private fAGREEMENT_STATUS As Boolean
    <ImmediatePostData()> _
    Public Property AGREEMENT_STATUS() As Boolean
        Get
            Return fAGREEMENT_STATUS
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("AGREEMENT_STATUS", fAGREEMENT_STATUS, value)
        End Set
    End Property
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

    ''' <summary>
    ''' Creator stamps are set once in AfterConstruction; OnSaving does not change them.
    ''' </summary>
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

    ''' <summary>
    ''' Rewritten on every save by OnSaving.
    ''' </summary>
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
    Private fBILLING As Boolean
    <ImmediatePostData()> _
    Public Property BILLING() As Boolean
        Get
            Return fBILLING
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BILLING", fBILLING, value)
        End Set
    End Property
    Private _SystemAgreementNo As String
    <ImmediatePostData()>
    Public Property SystemAgreementNo() As String
        Get
            Return _SystemAgreementNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SystemAgreementNo", _SystemAgreementNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Not stored; it is recomputed on each read from SUB_SUB_REVENUE and is 0 when no sub-sub
    ''' revenue is chosen.
    ''' </summary>
    Public ReadOnly Property ServicePrice() As Double
        Get
            If Not IsNothing(SUB_SUB_REVENUE) Then
                Return SUB_SUB_REVENUE.ServicePrice
            Else
                Return 0
            End If

        End Get
    End Property
End Class
