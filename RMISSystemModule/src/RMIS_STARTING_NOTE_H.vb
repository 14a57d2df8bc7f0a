' Keeps the header of a starting note: a numbered, dated record for one customer, revenue line and
' agreement that owns a collection of RMIS_STARTING_NOTE_D lines. A new header gets the next
' serial number, today's date, the status whose SerialNo is 0, and a fixed InvoiceStatus member.
' Lookup lists narrow step by step: sub revenues follow REVENUE, sub-sub revenues follow
' SUB_REVENUE, and agreements need both CUSTOMER and REVENUE. Each list reapplies its filter
' whenever the UI reads it.
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' The first rule disables every item in any view once SAVE_VAL holds. The other two apply in
''' detail views only: they keep SUB_REVENUE disabled until REVENUE is chosen, and SUB_SUB_REVENUE
''' disabled until SUB_REVENUE is chosen, matching the cascading lists below.
''' </summary>
<Appearance("DisableNoteViewWhenSavingDone", AppearanceItemType:="ViewItem", TargetItems:="*", _
  Context:="Any", Criteria:="SAVE_VAL = 1", enabled:=False, Priority:=0), _
 Appearance("HideSubRevenue", TargetItems:="SUB_REVENUE", _
  Context:="DetailView", Criteria:="REVENUE IS Null", enabled:=False, Priority:=0), _
 Appearance("HideSubSubRevenue", TargetItems:="SUB_SUB_REVENUE", _
  Context:="DetailView", Criteria:="SUB_REVENUE IS Null", enabled:=False, Priority:=0)> _
<DefaultClassOptions()> _
Public Class RMIS_STARTING_NOTE_H
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    ''' <summary>
    ''' Runs only for a brand-new header, not on load.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        CRDate = Date.Now
        ' The empty And() puts no filter on the MAX, so the number is one past the highest
        ' SerialNo stored for this class. For example, if the highest is 41, the new note gets 42.
        SerialNo = CLng(1 + Session.Evaluate(GetType(RMIS_STARTING_NOTE_H), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        NOTE_DATE = Today.Date
        ' FindObject gives Nothing when no status row has SerialNo 0, and in that case the status
        ' stays empty.
        Me.tblConfRMISStartingNoteStatus = Session.FindObject(Of tblConfRMISStartingNoteStatus)(CriteriaOperator.Parse("SerialNo = 0"))
        Me.InvoiceStatus = InvoiceStatus.غير_مسدد
    End Sub
    ''' <summary>
    ''' Stamps the updater and sets SAVE_VAL on every save. No code in this class sets SAVE_VAL back
    ''' to False, so after the first save the disable-all appearance rule stays in force.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = Date.Now
        SAVE_VAL = True
    End Sub
#Region "Members"

    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    <ImmediatePostData()> _
    Public Property NOTE_DATE() As Date
        Get
            Return fNOTE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("NOTE_DATE", fNOTE_DATE, value)
        End Set
    End Property
    Dim fNOTE_DATE As Date


#Region "Revenue"

    <ImmediatePostData()> _
    Public Property REVENUE() As tblRMISRevenue
        Get
            Return fREVENUE
        End Get
        Set(ByVal value As tblRMISRevenue)
            SetPropertyValue("REVENUE", fREVENUE, value)
            ' Agreements depend on both REVENUE and CUSTOMER, so they are refiltered here. The sub
            ' revenue list needs no call because its getter reapplies its filter on each read.
            If Not IsLoading And Not IsSaving Then RefreshAvailableAgreements()
        End Set
    End Property
    Dim fREVENUE As tblRMISRevenue

    ''' <summary>
    ''' Choices come from AvailableSubRevenue, so once REVENUE is set only its sub revenues are
    ''' offered.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableSubRevenue")> _
    Public Property SUB_REVENUE() As RMISRevenueSub
        Get
            Return fSUB_REVENUE
        End Get
        Set(ByVal value As RMISRevenueSub)
            SetPropertyValue("SUB_REVENUE", fSUB_REVENUE, value)
        End Set
    End Property
    Dim fSUB_REVENUE As RMISRevenueSub

    <ImmediatePostData()> _
    <Browsable(False)> _
    Public ReadOnly Property AvailableSubRevenue() As XPCollection(Of RMISRevenueSub)
        Get
            ' Created on first read and kept for this object's lifetime. The filter is reapplied
            ' on every read so that it follows the current REVENUE.
            If fAvailableSubREVENUES Is Nothing Then
                fAvailableSubREVENUES = New XPCollection(Of RMISRevenueSub)(Session)
            End If
            RefreshAvailableSubRevenues()
            Return fAvailableSubREVENUES
        End Get
    End Property
    Private fAvailableSubREVENUES As XPCollection(Of RMISRevenueSub)
    ''' <summary>
    ''' Returns at once if the list has never been read. The filter compares against REVENUE's Oid,
    ''' as in tblRMISRevenue = '&lt;revenue Oid&gt;'. With REVENUE empty the criteria is left
    ''' unchanged, so a fresh list is unfiltered and an older list keeps its last filter.
    ''' </summary>
    Public Sub RefreshAvailableSubRevenues()
        If fAvailableSubREVENUES Is Nothing Then Return
        If Not (IsNothing(REVENUE)) Then
            fAvailableSubREVENUES.CriteriaString = "tblRMISRevenue = '" + REVENUE.Oid.ToString + "'"
        End If
    End Sub

    ''' <summary>
    ''' Choices come from AvailableSubSubREVENUES, which follows SUB_REVENUE in the same way that
    ''' the sub revenue list follows REVENUE.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableSubSubREVENUES")> _
    Public Property SUB_SUB_REVENUE() As RMISRevenueSubSub
        Get
            Return fSUB_SUB_REVENUE
        End Get
        Set(ByVal value As RMISRevenueSubSub)
            SetPropertyValue("SUB_SUB_REVENUE", fSUB_SUB_REVENUE, value)
        End Set
    End Property
    Dim fSUB_SUB_REVENUE As RMISRevenueSubSub

    <ImmediatePostData()> _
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
    Private fAvailableSubSubREVENUES As XPCollection(Of RMISRevenueSubSub)
    ''' <summary>
    ''' Works like RefreshAvailableSubRevenues, keyed on SUB_REVENUE's Oid. The criteria is likewise
    ''' left unchanged when SUB_REVENUE is empty.
    ''' </summary>
    Public Sub RefreshAvailableSubSubREVENUES()
        If fAvailableSubSubREVENUES Is Nothing Then Return
        If Not (IsNothing(SUB_REVENUE)) Then
            fAvailableSubSubREVENUES.CriteriaString = "RMISRevenueSub = '" + SUB_REVENUE.Oid.ToString + "'"
        End If
    End Sub
#End Region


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
            SetPropertyValue("CRUser", _cRUser, value)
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
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' The Association name pairs this collection with RMIS_STARTING_NOTE_D.RMIS_STARTING_NOTE_H.
    ''' GetCollection returns the collection that XPO keeps for that relation.
    ''' </summary>
    <Association("RMIS_STARTING_NOTE_Ds-RMIS_STARTING_NOTE_H"), ImmediatePostData()> _
    Public ReadOnly Property RMIS_STARTING_NOTE_Ds() As XPCollection(Of RMIS_STARTING_NOTE_D)
        Get
            Return GetCollection(Of RMIS_STARTING_NOTE_D)("RMIS_STARTING_NOTE_Ds")
        End Get
    End Property
    ''' <summary>
    ''' Choices come from AvailableAgreements, so this list is limited to the chosen customer's
    ''' agreements for the chosen revenue only when both are set.
    ''' </summary>
    <ImmediatePostData()> _
<DataSourceProperty("AvailableAgreements")> _
    Public Property Agreement_No() As RMIS_AGREEMENTS
        Get
            Return fAgreement_No
        End Get
        Set(ByVal value As RMIS_AGREEMENTS)
            SetPropertyValue("Agreement_No", fAgreement_No, value)
        End Set
    End Property

    Dim fAgreement_No As RMIS_AGREEMENTS

    ''' <summary>
    ''' Only OnSaving sets this flag in this class. The class-level criteria SAVE_VAL = 1 reads it
    ''' to lock the views.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SAVE_VAL() As Boolean
        Get
            Return _SAVE_VAL
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("SAVE_VAL", _SAVE_VAL, value)
        End Set
    End Property
    Dim _SAVE_VAL As Boolean


    ''' <summary>
    ''' The status editor's background follows the status's SerialNo: 0 gives LightCoral, 1 gives
    ''' Aqua and 2 gives Chartreuse. Any other number matches none of these rules.
    ''' </summary>
    <ImmediatePostData()> _
    <Appearance("tblConfRMISStartingNoteStatusAppearance12", BackColor:="LightCoral", Criteria:="[tblConfRMISStartingNoteStatus.SerialNo] = 0", TargetItems:="tblConfRMISStartingNoteStatus")> _
<Appearance("tblConfRMISStartingNoteStatusAppearance22", BackColor:="Chartreuse", Criteria:="[tblConfRMISStartingNoteStatus.SerialNo] = 2", TargetItems:="tblConfRMISStartingNoteStatus")> _
<Appearance("tblConfRMISStartingNoteStatusAppearance23", BackColor:="Aqua", Criteria:="[tblConfRMISStartingNoteStatus.SerialNo] = 1", TargetItems:="tblConfRMISStartingNoteStatus")> _
    <Association("RMISStartingNoteHs-tblConfRMISStartingNoteStatus")> _
    Public Property tblConfRMISStartingNoteStatus() As tblConfRMISStartingNoteStatus
        Get
            Return _tblConfRMISStartingNoteStatus
        End Get
        Set(ByVal value As tblConfRMISStartingNoteStatus)
            SetPropertyValue("tblConfRMISStartingNoteStatus", _tblConfRMISStartingNoteStatus, value)
        End Set
    End Property
    Dim _tblConfRMISStartingNoteStatus As tblConfRMISStartingNoteStatus


    <ImmediatePostData()> _
    Public Property InvoiceStatus() As InvoiceStatus
        Get
            Return _invoiceStatus
        End Get
        Set(ByVal value As InvoiceStatus)
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)

        End Set
    End Property
    Dim _invoiceStatus As InvoiceStatus

    <ImmediatePostData()> _
    Public Property CUSTOMER() As tblRMISCustomer
        Get
            Return fCUSTOMER
        End Get
        Set(ByVal value As tblRMISCustomer)
            SetPropertyValue("CUSTOMER", fCUSTOMER, value)
            ' Refilters agreements outside load and save, in the same way that the REVENUE setter
            ' does.
            If Not IsLoading And Not IsSaving Then RefreshAvailableAgreements()
        End Set
    End Property
    Dim fCUSTOMER As tblRMISCustomer

    ''' <summary>
    ''' No logic runs in this setter. Edits to any detail line's balance or customer overwrite
    ''' whatever value the header holds.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property STARTING_BALANCE() As Double
        Get
            Return fSTARTING_BALANCE
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("STARTING_BALANCE", fSTARTING_BALANCE, value)

        End Set
    End Property
    Dim fSTARTING_BALANCE As Double

    <ImmediatePostData()> _
    <Browsable(False)> _
    Public ReadOnly Property AvailableAgreements() As XPCollection(Of RMIS_AGREEMENTS)
        Get
            ' Created on first read and refiltered on every read, so the list always reflects the
            ' current CUSTOMER and REVENUE.
            If fAvailableAgreements Is Nothing Then
                fAvailableAgreements = New XPCollection(Of RMIS_AGREEMENTS)(Session)
            End If
            RefreshAvailableAgreements()
            Return fAvailableAgreements
        End Get
    End Property
    Private fAvailableAgreements As XPCollection(Of RMIS_AGREEMENTS)
    ''' <summary>
    ''' Needs both keys, as in RMIS_CUSTOMER = '&lt;customer Oid&gt;' and REVENUE = '&lt;revenue
    ''' Oid&gt;'. If either one is empty, the criteria is cleared and every agreement is listed. The
    ''' early return lets the setters call this before the list exists.
    ''' </summary>
    Public Sub RefreshAvailableAgreements()
        If fAvailableAgreements Is Nothing Then Return
        If Not (IsNothing(REVENUE)) And Not IsNothing(CUSTOMER) Then
            fAvailableAgreements.CriteriaString = "RMIS_CUSTOMER = '" + CUSTOMER.Oid.ToString + "' and REVENUE = '" + REVENUE.Oid.ToString + "'"
        Else
            fAvailableAgreements.CriteriaString = Nothing
        End If
    End Sub

#End Region

End Class
