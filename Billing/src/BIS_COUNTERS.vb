' Defines a meter record that belongs to an agreement and carries a meter type, status,
' multiplication factor and start date. Picking a meter type in the editor fills defaults from the
' agreement and its service type, with a number based on how many meters the agreement already
' lists. The meter type and status lookups show only entries of the agreement's service type.
' Their filtered collections are refreshed when the list is read and when the agreement changes.
' The creation user and time are set at construction, and the last-update ones at each save.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
<DefaultClassOptions> _
Public Class BIS_COUNTERS
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub


    ''' <summary>
    ''' Adds nothing beyond the base BeginEdit.
    ''' </summary>
    Protected Overloads Overrides Sub BeginEdit()
        MyBase.BeginEdit()
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        ' Only creation values are set here. LUUser and LUDate stay unset until the first save
        ' runs OnSaving.
        CRDate = System.DateTime.Now

    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        LUDate = System.DateTime.Now
    End Sub


    Private fCOUNTER_NO As Integer

    <ImmediatePostData()> _
    Public Property COUNTER_NO() As Integer
        Get
            Return fCOUNTER_NO
        End Get
        Set(value As Integer)
            SetPropertyValue("COUNTER_NO", fCOUNTER_NO, value)
        End Set
    End Property
    Private fMULTIPLICATION_FACTOR As Integer

    <ImmediatePostData()> _
    Public Property MULTIPLICATION_FACTOR() As Integer
        Get
            Return fMULTIPLICATION_FACTOR
        End Get
        Set(value As Integer)
            SetPropertyValue("MULTIPLICATION_FACTOR", fMULTIPLICATION_FACTOR, value)
        End Set
    End Property


    Private fSTART_DATE As Date

    <ImmediatePostData()> _
    Public Property START_DATE() As Date
        Get
            Return fSTART_DATE
        End Get
        Set(value As Date)
            SetPropertyValue("START_DATE", fSTART_DATE, value)
        End Set
    End Property


    Private fCOUNTER_TYPE As BIS_COUNTERS_TYPES

    ''' <summary>
    ''' The lookup for this property is AvailableACCOUNTS, so the editor offers only meter types of
    ''' the agreement's service type.
    ''' </summary>
    <ImmediatePostData()> _
    <DataSourceProperty("AvailableACCOUNTS")> _
    Public Property COUNTER_TYPE() As BIS_COUNTERS_TYPES

        Get
            Return fCOUNTER_TYPE
        End Get
        Set(value As BIS_COUNTERS_TYPES)
            SetPropertyValue("COUNTER_TYPE", fCOUNTER_TYPE, value)
            If Not IsNothing(COUNTER_TYPE) Then
                ' Defaults are filled only on an interactive change, and only once the agreement
                ' and its service type are set.
                If Not IsLoading And Not IsSaving AndAlso Not IsNothing(BIS_AGREEMENTSS) AndAlso Not IsNothing(BIS_AGREEMENTSS.SERVICE_TYPE) Then
                    Dim c As Integer
                    ' Counts the agreement's collection on the other side of the BIS_AGREEMENTSS
                    ' association. With two entries listed, COUNTER_NO becomes 2.
                    c = BIS_AGREEMENTSS.COUNTERS_TYPESS.Count
                    ' The factor is copied when the type is selected. A later change to the
                    ' service type's factor does not reach meters already set up.
                    MULTIPLICATION_FACTOR = BIS_AGREEMENTSS.SERVICE_TYPE.MuliplicationFactor
                    COUNTER_NO = c
                    START_DATE = System.DateTime.Now
                    ' The default status is the one with COUNTER_NO 1 within the agreement's service
                    ' type. If none exists, FindObject returns Nothing and the status is left empty.
                    COUNTER_STATUS = Session.FindObject(Of BIS_COUNTERS_STATUS)(CriteriaOperator.Parse("COUNTER_NO = 1 And ServicesType = ?", BIS_AGREEMENTSS.SERVICE_TYPE))
                End If
            End If
        End Set
    End Property

    Private fMAXIMUM_VALUE As Long

    <ImmediatePostData()> _
    Public Property MAXIMUM_VALUE() As Long

        Get
            ' The getter reports the meter type's MAXIMUM_READING rather than the stored field. A
            ' type allowing 9999 gives 9999, and a meter with no type gives 0.
            If Not IsNothing(COUNTER_TYPE) Then
                Return COUNTER_TYPE.MAXIMUM_READING
            Else
                Return 0
            End If
        End Get
        Set(value As Long)
            SetPropertyValue("MAXIMUM_VALUE", fMAXIMUM_VALUE, value)
        End Set
    End Property
    Private fCOUNTER_STATUS As BIS_COUNTERS_STATUS

    <ImmediatePostData()> _
    <DataSourceProperty("AvailableSTATUS")> _
    Public Property COUNTER_STATUS() As BIS_COUNTERS_STATUS

        Get
            Return fCOUNTER_STATUS
        End Get
        Set(value As BIS_COUNTERS_STATUS)
            SetPropertyValue("COUNTER_STATUS", fCOUNTER_STATUS, value)
        End Set
    End Property
    Private fAvailableACCOUNTS As XPCollection(Of BIS_COUNTERS_TYPES)
    <ImmediatePostData()> _
    <Browsable(False)> _
            Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_COUNTERS_TYPES)
        Get
            ' Created on first read, then filtered again on every read, so it follows whichever
            ' agreement is currently set.
            If fAvailableACCOUNTS Is Nothing Then
                fAvailableACCOUNTS = New XPCollection(Of BIS_COUNTERS_TYPES)(Session)
            End If
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property
    Public Sub RefreshAvailableACCOUNTS()
        ' Returns early when the list has never been read, so calls from the BIS_AGREEMENTSS
        ' setter do nothing until then. The getter applies the filter on first read.
        If fAvailableACCOUNTS Is Nothing Then
            Return
        End If
        ' With no agreement or no service type, the criteria stays as it was, so a list never
        ' filtered shows every meter type. The filter compares ServicesType with the Oid written
        ' as text.
        If Not IsNothing(BIS_AGREEMENTSS) AndAlso Not IsNothing(BIS_AGREEMENTSS.SERVICE_TYPE) Then
            fAvailableACCOUNTS.CriteriaString = "ServicesType = '" + BIS_AGREEMENTSS.SERVICE_TYPE.Oid.ToString + "'"
        End If

    End Sub
    Private fAvailableSTATUS As XPCollection(Of BIS_COUNTERS_STATUS)
    <Browsable(False)> _
            Public ReadOnly Property AvailableSTATUS() As XPCollection(Of BIS_COUNTERS_STATUS)
        Get
            If fAvailableSTATUS Is Nothing Then
                fAvailableSTATUS = New XPCollection(Of BIS_COUNTERS_STATUS)(Session)
            End If
            RefreshAvailableSTATUS()
            Return fAvailableSTATUS
        End Get
    End Property
    Public Sub RefreshAvailableSTATUS()
        ' Same rule as RefreshAvailableACCOUNTS, applied to the status list.
        If fAvailableSTATUS Is Nothing Then
            Return
        End If
        If Not IsNothing(BIS_AGREEMENTSS) AndAlso Not IsNothing(BIS_AGREEMENTSS.SERVICE_TYPE) Then
            fAvailableSTATUS.CriteriaString = "ServicesType = '" + BIS_AGREEMENTSS.SERVICE_TYPE.Oid.ToString + "'"
        End If

    End Sub
    Private _BIS_AGREEMENTSS As BIS_AGREEMENTS
    ''' <summary>
    ''' The other end is the agreement's COUNTERS_TYPESS collection, which the COUNTER_TYPE setter
    ''' counts.
    ''' </summary>
    <Association("COUNTERS_TYPESS-BIS_AGREEMENTSS")> _
    Public Property BIS_AGREEMENTSS() As BIS_AGREEMENTS
        Get
            Return _BIS_AGREEMENTSS
        End Get
        Set(ByVal value As BIS_AGREEMENTS)
            SetPropertyValue("BIS_AGREEMENTSS", _BIS_AGREEMENTSS, value)
            ' Clearing the agreement skips the refresh, so both lookups keep the previous
            ' agreement's filter.
            If Not IsNothing(BIS_AGREEMENTSS) AndAlso Not IsNothing(BIS_AGREEMENTSS.SERVICE_TYPE) Then
                RefreshAvailableACCOUNTS()
                RefreshAvailableSTATUS()
            End If
        End Set
    End Property

    Private _cRDate As Date
    ''' <summary>
    ''' The creation fields are set once in AfterConstruction. The LU fields below are rewritten by
    ''' OnSaving on every save.
    ''' </summary>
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
