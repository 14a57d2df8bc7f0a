' Records one edit to a counter reading as a persistent XPO object, stamping creation and
' last-update user and time. The edit is filled in by cascading choices. Setting ServiceType
' clears Cycle and narrows AvailableCycles. Setting Cycle clears Reading and AgreementNo and
' narrows AvailableReadings. Setting Reading fills AgreementNo, CounterNo and OldReading. Both
' lookup collections are built the first time their property is read, and the Refresh methods do
' nothing until then.
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Persistent.ConditionalAppearance
Imports DevExpress.Xpo.DB

<DefaultClassOptions()> _
Public Class BIS_EDIT_COUNTER
    Inherits BaseObject


    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial number is one above the highest SerialNo the session can find among
        ' stored objects; if the highest is 41, the new edit gets 42.
        SerialNo = 1 + Session.Evaluate(GetType(BIS_EDIT_COUNTER), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' The user is loaded through this object's own session, so the reference belongs to the
        ' same session as the object that holds it.
        CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        CRDate = System.DateTime.Now
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now

    End Sub

    ''' <summary>
    ''' This runs before each commit, so LUUser and LUDate always show the latest save, and SaveVal
    ''' becomes True on the first save and is never reset here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        SaveVal = True
        LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub

#Region "Fields"

    Private fSerialNo As Long
    <ImmediatePostData()>
    Public Property SerialNo() As Long
        Get
            SerialNo = fSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", fSerialNo, value)
        End Set
    End Property

    Private _cRDate As DateTime
    <ImmediatePostData()>
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <ImmediatePostData()>
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()>
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    Private _AgreementNo As BIS_AGREEMENTS
    <ImmediatePostData()>
    Public Property AgreementNo() As BIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(ByVal Value As BIS_AGREEMENTS)
            SetPropertyValue(Of BIS_AGREEMENTS)("AgreementNo", _AgreementNo, Value)
        End Set
    End Property

    Private _Reading As BIS_READINGS
    <DataSourceProperty("AvailableReadings"), ImmediatePostData()>
    Public Property Reading() As BIS_READINGS
        Get
            Return _Reading
        End Get
        Set(ByVal Value As BIS_READINGS)
            SetPropertyValue(Of BIS_READINGS)("Reading", _Reading, Value)
            ' The guard keeps the cascade from firing while XPO fills properties from the database
            ' or during a save; without it, loading a stored edit would overwrite AgreementNo,
            ' CounterNo and OldReading.
            If Not IsLoading And Not IsSaving Then
                If Not IsNothing(Reading) Then
                    ' The agreement is taken from the chosen reading, and the counter lookup below
                    ' depends on it.
                    AgreementNo = Reading.AGREEMENT_NO
                    ' Takes the first counter whose BIS_AGREEMENTSS matches the reading's
                    ' agreement.
                    ' With no agreement or no matching counter, CounterNo is stored as 0.
                    Dim counter As BIS_COUNTERS = Nothing
                    ' The counter is matched by the agreement's Oid written into the criteria
                    ' text, so only its key is compared.
                    If Not IsNothing(AgreementNo) Then counter = Session.FindObject(Of BIS_COUNTERS)(CriteriaOperator.Parse("BIS_AGREEMENTSS = '" & AgreementNo.Oid.ToString & "'"))
                    If Not IsNothing(counter) Then CounterNo = counter.COUNTER_NO Else CounterNo = Nothing
                    ' The previous value on the reading becomes the starting value of this edit.
                    OldReading = CDec(Reading.PREVIOUS_READING)
                Else
                    ' Clearing the reading resets all dependent fields; the Long and Decimal
                    ' fields take 0.
                    AgreementNo = Nothing
                    CounterNo = Nothing
                    OldReading = Nothing
                End If
            End If
        End Set
    End Property

    Private _ServiceType As BIS_SERVICES_TYPES
    <ImmediatePostData()>
    Public Property ServiceType() As BIS_SERVICES_TYPES
        Get
            Return _ServiceType
        End Get
        Set(ByVal Value As BIS_SERVICES_TYPES)
            SetPropertyValue(Of BIS_SERVICES_TYPES)("ServiceType", _ServiceType, Value)
            If Not IsLoading And Not IsSaving Then
                ' Clearing Cycle runs the Cycle setter, which clears Reading, and the Reading
                ' setter then zeroes CounterNo and OldReading, so one ServiceType change resets
                ' the whole chain.
                Cycle = Nothing
                ' The cycle list must be narrowed again, because the old criteria still hold the
                ' previous service type.
                RefreshAvailableCycles()
            End If
        End Set
    End Property

    Private _Cycle As BIS_CYCLES
    <DataSourceProperty("AvailableCycles"), ImmediatePostData()>
    Public Property Cycle() As BIS_CYCLES
        Get
            Return _Cycle
        End Get
        Set(ByVal Value As BIS_CYCLES)
            SetPropertyValue(Of BIS_CYCLES)("Cycle", _Cycle, Value)
            If Not IsLoading And Not IsSaving Then
                ' Reading is cleared first so its setter's empty branch also resets CounterNo and
                ' OldReading, and a reading from the old cycle cannot stay selected.
                Reading = Nothing
                AgreementNo = Nothing
                RefreshAvailableReadings()
            End If
        End Set
    End Property

    Private _CounterNo As Long
    <ImmediatePostData()>
    Public Property CounterNo() As Long
        Get
            Return _CounterNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("CounterNo", _CounterNo, Value)
        End Set
    End Property

    Private _NewReading As Decimal
    <ImmediatePostData()>
    Public Property NewReading() As Decimal
        Get
            Return _NewReading
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("NewReading", _NewReading, Value)
        End Set
    End Property

    Private _OldReading As Decimal
    <ImmediatePostData()>
    Public Property OldReading() As Decimal
        Get
            Return _OldReading
        End Get
        Set(ByVal Value As Decimal)
            SetPropertyValue("OldReading", _OldReading, Value)
        End Set
    End Property

    Private _SaveVal As Boolean
    <ImmediatePostData()>
    Public Property SaveVal() As Boolean
        Get
            Return _SaveVal
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("SaveVal", _SaveVal, Value)
        End Set
    End Property

    Private _Remarks As String
    <ImmediatePostData()>
    Public Property Remarks() As String
        Get
            Return _Remarks
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("Remarks", _Remarks, Value)
        End Set
    End Property

#End Region

#Region "Collections"

    Private fAvailableCycles As XPCollection(Of BIS_CYCLES)

    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableCycles() As XPCollection(Of BIS_CYCLES)
        Get
            ' The collection is created once and kept, and the filter is applied again on each
            ' read so it follows the current ServiceType.
            If fAvailableCycles Is Nothing Then
                fAvailableCycles = New XPCollection(Of BIS_CYCLES)(Session)
            End If
            RefreshAvailableCycles()
            Return fAvailableCycles
        End Get
    End Property

    Public Sub RefreshAvailableCycles()
        If fAvailableCycles Is Nothing Then
            Return
        End If
        ' With no ServiceType the collection keeps its previous criteria, or none on first
        ' creation.
        If Not IsNothing(ServiceType) Then
            ' Only cycles with status 'o' and the chosen service type, matched by its Oid text,
            ' are offered.
            fAvailableCycles.CriteriaString = " CSTATUS = 'o' And SERVICE_TYPE = '" & ServiceType.Oid.ToString & "'"
        End If
    End Sub

    Private fAvailableReadings As XPCollection(Of BIS_READINGS)

    <ImmediatePostData()>
    <Browsable(False)>
    Public ReadOnly Property AvailableReadings() As XPCollection(Of BIS_READINGS)
        Get
            If fAvailableReadings Is Nothing Then
                fAvailableReadings = New XPCollection(Of BIS_READINGS)(Session)
            End If
            RefreshAvailableReadings()
            Return fAvailableReadings
        End Get
    End Property

    ''' <summary>
    ''' Called by the Cycle setter and on each read of AvailableReadings; before the first read
    ''' there is no collection to filter.
    ''' </summary>
    Public Sub RefreshAvailableReadings()
        If fAvailableReadings Is Nothing Then
            Return
        End If
        ' Both ServiceType and Cycle must be set; otherwise the last criteria stay in force.
        If Not IsNothing(ServiceType) And Not IsNothing(Cycle) Then
            ' Readings are matched on CYCLE_NOP against the cycle's CYCLE_NO written as text, not
            ' against the cycle's Oid.
            fAvailableReadings.CriteriaString = " SERVICE_TYPE = '" & ServiceType.Oid.ToString & "' And CYCLE_NOP = '" & Cycle.CYCLE_NO.ToString & "'"
        End If
    End Sub

#End Region


End Class
