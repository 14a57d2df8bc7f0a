' Records the replacement of an agreement's counter with a new counter type, and on the note's
' first save rewrites that agreement's counters directly in the database. Choosing AGREEMENT fills
' OLD_COUNTER and narrows the NEW_COUNTER lookup, through AvailableCounters, to counter types of
' the agreement's service type. OnSaving remembers whether the note is new, and OnSaved then acts
' only for new notes. It moves the agreement's existing counters to the status numbered 2 and
' inserts a counter row of the new type with the status numbered 1.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' In detail views the NEW_COUNTER editor is disabled while AGREEMENT is empty, because its lookup
''' list depends on the agreement's service type.
''' </summary>
<DefaultClassOptions(), Appearance("HideNewCounter", TargetItems:="NEW_COUNTER", Criteria:="AGREEMENT IS Null", Context:="DetailView", Enabled:=False, Priority:=0)> _
Public Class CHANGE_COUNTER_NOTE
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Set in OnSaving and read in OnSaved, since by the time OnSaved runs the object is no longer
    ''' new and IsNewObject would return False.
    ''' </summary>
    Private fSavingNewNote As Boolean
    ''' <summary>
    ''' Fills the creation stamps with the current user and time when the note is first saved,
    ''' and the last-update stamps whenever it is saved.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        fSavingNewNote = Session.IsNewObject(Me)
        If Session.IsNewObject(Me) Then
            Me.CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Me.CRDate = Date.Now
        End If
        Me.LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.LUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me.SerialNo = 1 + Me.Session.Evaluate(GetType(CHANGE_COUNTER_NOTE), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        Me.NOTE_DATE = Today.Date
    End Sub
    ''' <summary>
    ''' When AGREEMENT changes to a non-null value, OLD_COUNTER is set from each of the agreement's
    ''' counters in turn, so it ends with the COUNTER_TYPE of the last one enumerated; with no
    ''' counters it keeps its previous value.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "AGREEMENT"
                If Me.AGREEMENT IsNot Nothing Then
                    For Each ct As BIS_COUNTERS In Me.AGREEMENT.COUNTERS_TYPESS
                        Me.OLD_COUNTER = ct.COUNTER_TYPE
                    Next
                End If
        End Select
    End Sub

    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        If Not fSavingNewNote Then
            Exit Sub
        End If
        ' Precondition: AGREEMENT and its SERVICE_TYPE are set, and a BIS_COUNTERS_STATUS row with
        ' COUNTER_NO = 2 exists for that service type; otherwise this line throws after the note
        ' is already saved.
        Dim COUNTER_STATUS_ID As Guid = CType(Session.ExecuteQuery("Select Oid from BIS_COUNTERS_STATUS where ServicesType ='" & Me.AGREEMENT.SERVICE_TYPE.Oid.ToString & "' and COUNTER_NO = 2").ResultSet(0).Rows(0).Values(0), System.Guid)
        ' Every counter of the agreement gets status 2 before the insert, so the row added below
        ' keeps its status 1 instead of being caught by this update.
        Session.ExecuteQuery("update BIS_COUNTERS set COUNTER_STATUS ='" & COUNTER_STATUS_ID.ToString & "' where BIS_AGREEMENTSS  = '" & Me.AGREEMENT.Oid.ToString & "'")
        ' The new row's key comes from the database's NewID() rather than from the client.
        Dim Ncounter_ID As Guid = CType(Session.ExecuteQuery("select NewID()").ResultSet(0).Rows(0).Values(0), System.Guid)
        Dim COUNTER_STATUS_ID2 As BIS_COUNTERS_STATUS = Session.FindObject(Of BIS_COUNTERS_STATUS)(CriteriaOperator.Parse("COUNTER_NO = 1 and ServicesType ='" & Me.AGREEMENT.SERVICE_TYPE.Oid.ToString & "'"))
        ' COUNTER_NO is one past the number of counters in AGREEMENT.COUNTERS_TYPESS; for example,
        ' an agreement with 2 counters gets a row numbered 3. START_DATE uses the server's
        ' GetDate(), while the note's own stamps use the client's Date.Now.
        Session.ExecuteQuery("INSERT INTO BIS_COUNTERS (Oid ,BIS_AGREEMENTSS ,COUNTER_TYPE,COUNTER_STATUS,START_DATE,COUNTER_NO) values ('" & Ncounter_ID.ToString & "','" & AGREEMENT.Oid.ToString & "','" & Me.NEW_COUNTER.Oid.ToString & "','" & COUNTER_STATUS_ID2.Oid.ToString & "', GetDate() ,'" & (AGREEMENT.COUNTERS_TYPESS.Count + 1).ToString & "')")
    End Sub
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
    Private fNOTE_DATE As Date
    <ImmediatePostData()> _
    Public Property NOTE_DATE() As Date
        Get
            Return fNOTE_DATE
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("NOTE_DATE", fNOTE_DATE, value)
        End Set
    End Property
    Private fAGREEMENT As BIS_AGREEMENTS
    <ImmediatePostData()> _
    Public Property AGREEMENT() As BIS_AGREEMENTS
        Get
            Return fAGREEMENT
        End Get
        Set(ByVal value As BIS_AGREEMENTS)
            SetPropertyValue("AGREEMENT", fAGREEMENT, value)
            ' Skipped while the object is loading or saving, so the lookup filter is rebuilt only
            ' for edits made after the object is loaded.
            If Not IsLoading And Not IsSaving Then
                RefreshAvailableCounters()
            End If
        End Set
    End Property
    Private fOLD_COUNTER As BIS_COUNTERS_TYPES
    <ImmediatePostData()> _
    Public Property OLD_COUNTER() As BIS_COUNTERS_TYPES
        Get
            Return fOLD_COUNTER
        End Get
        Set(ByVal value As BIS_COUNTERS_TYPES)
            SetPropertyValue("OLD_COUNTER", fOLD_COUNTER, value)
        End Set
    End Property
    Private fNEW_COUNTER As BIS_COUNTERS_TYPES
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableCounters")> _
    <RuleRequiredField("NEW_COUNTERRequired", DefaultContexts.Save, "حقل العداد الجديد يجب أن لا يكون فارغاً")> Public Property NEW_COUNTER() As BIS_COUNTERS_TYPES
        Get
            Return fNEW_COUNTER
        End Get
        Set(ByVal value As BIS_COUNTERS_TYPES)
            SetPropertyValue("NEW_COUNTER", fNEW_COUNTER, value)
        End Set
    End Property
    Private fAvailableCounters As XPCollection(Of BIS_COUNTERS_TYPES)
    <ImmediatePostData()> _
    <Browsable(False)> _
    Public ReadOnly Property AvailableCounters() As XPCollection(Of BIS_COUNTERS_TYPES)
        Get
            ' Created on first read over all BIS_COUNTERS_TYPES in the session; the filter is then
            ' reapplied on every read so it follows the current AGREEMENT.
            If fAvailableCounters Is Nothing Then
                fAvailableCounters = New XPCollection(Of BIS_COUNTERS_TYPES)(Session)
            End If
            RefreshAvailableCounters()
            Return fAvailableCounters
        End Get

    End Property

    ''' <summary>
    ''' Filters the lookup to counter types whose ServicesType equals the agreement's service type;
    ''' with no AGREEMENT the earlier filter, or none, stays in place.
    ''' </summary>
    Public Sub RefreshAvailableCounters()
        If fAvailableCounters Is Nothing Then
            Exit Sub
        End If
        If Not IsNothing(AGREEMENT) Then
            fAvailableCounters.CriteriaString = "ServicesType = '" & AGREEMENT.SERVICE_TYPE.Oid.ToString & "'"
        End If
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

End Class
