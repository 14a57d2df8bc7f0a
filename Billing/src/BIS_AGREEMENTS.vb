' Defines a persisted billing agreement that extends RMIS_AGREEMENTS with service, consumption,
' location and building details. Setting the service type drives most of the logic: the setter
' copies its revenue codes, and OnChanged re-filters the consumption-type lookup and assigns the
' next agreement number for that service type. AREA_NAME is not stored; it is mirrored into the
' stored text AREA_NAMEP and the base AREA_NAM, and rebuilt from that text on read. Most logic is
' skipped while the object is loading or saving, so only user edits trigger the derivations.
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports RMISSystem.Module
''' <summary>
''' In the detail view the CONSUMPTION_TYPE editor is disabled while no service type is chosen,
''' because its lookup list is only filtered once a service type exists.
''' </summary>
<DefaultClassOptions(), Appearance("HideConsumptionTypes", TargetItems:="CONSUMPTION_TYPE", Context:="DetailView", Criteria:="SERVICE_TYPE IS Null", Enabled:=False, Priority:=0)> _
Public Class BIS_AGREEMENTS
    Inherits RMIS_AGREEMENTS

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs only for new objects, so serial numbers are assigned once at creation rather than on
    ''' every load.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next serial is one above the largest stored SerialNo (largest 41 gives 42); if the
        ' evaluation yields null, Convert.ToInt64 turns it into 0, so the first agreement gets 1.
        MyBase.SerialNo = 1 + Convert.ToInt64(Session.Evaluate(GetType(BIS_AGREEMENTS), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    ''' <summary>
    ''' The base handler runs first so inherited change handling happens before the derived fields
    ''' below are recalculated.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "SERVICE_TYPE"
                ' Skipped during load and save so stored agreement numbers are not recalculated
                ' when records are read or committed.
                If Not (IsLoading Or IsSaving) Then
                    If Not IsNothing(SERVICE_TYPE) Then
                        ' Re-filters the consumption-type list before a new service type's number
                        ' is assigned, so the lookup matches the service just chosen.
                        RefreshAvailableACCOUNTS()
                        ' Numbers agreements per service type: if the highest AGREE_ID stored for
                        ' the chosen service type's Oid is 7, this agreement gets 8.
                        MyBase.AGREEMENT_ID = 1 + CInt(Session.ExecuteQuery("select MAX(AGREE_ID) from BIS_AGREEMENTS where SERVICE_TYPE ='" & SERVICE_TYPE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0))
                    Else
                        ' Clearing the service type resets the agreement number to 0.
                        MyBase.AGREEMENT_ID = 0
                    End If
                End If
            Case "AGREEMENT_ID"
                ' AGREE_ID keeps the number given, so the MAX(AGREE_ID) above sees it for the
                ' next agreement of the service type.
                If Not (IsLoading Or IsSaving) Then
                    AGREE_ID = MyBase.AGREEMENT_ID
                End If
        End Select
    End Sub

    Private fCOUNTER_NO As Integer
    <ImmediatePostData()> _
    Public Property COUNTER_NO As Integer
        Get
            Return fCOUNTER_NO
        End Get
        Set(value As Integer)
            SetPropertyValue("COUNTER_NO", fCOUNTER_NO, value)
        End Set
    End Property

    Private fSERVICE_TYPE As BIS_SERVICES_TYPES
    <ImmediatePostData(), Appearance("CycleColorApperance", AppearanceItemType:="ViewItem", Context:="Any", BackColor:="LemonChiffon", TargetItems:="SERVICE_TYPE", Priority:=0)> _
    <RuleRequiredField("SERVICE_TYPERequired3", DefaultContexts.Save, "Service Type Is Required")> _
    Public Property SERVICE_TYPE As BIS_SERVICES_TYPES
        Get
            Return fSERVICE_TYPE
        End Get
        Set(value As BIS_SERVICES_TYPES)
            ' SetPropertyValue raises OnChanged for SERVICE_TYPE, so the list refresh and number
            ' assignment there happen before the revenue codes below are copied.
            SetPropertyValue(Of BIS_SERVICES_TYPES)("SERVICE_TYPE", fSERVICE_TYPE, value)
            ' Revenue codes are copied only when a service type is set by an edit; clearing it to
            ' null leaves the previously copied codes in place.
            If Not (IsLoading Or IsSaving) AndAlso SERVICE_TYPE IsNot Nothing Then
                MyBase.REVENUE = SERVICE_TYPE.REVENUE
                MyBase.SUB_REVENUE = SERVICE_TYPE.SUB_REVENUE
                MyBase.SUB_SUB_REVENUE = SERVICE_TYPE.SUB_SUB_REVENUE
            End If
        End Set
    End Property

    ''' <summary>
    ''' Lookup source for CONSUMPTION_TYPE, created on first read and reused afterwards.
    ''' </summary>
    Dim fAvailableACCOUNTS As XPCollection(Of BIS_CONSUMPTION_TYPES)
    <Browsable(False)> _
    Public ReadOnly Property AvailableACCOUNTS() As XPCollection(Of BIS_CONSUMPTION_TYPES)
        Get
            If fAvailableACCOUNTS Is Nothing Then
                fAvailableACCOUNTS = New XPCollection(Of BIS_CONSUMPTION_TYPES)(Session)
            End If
            ' The filter is re-applied on every read, so the lookup follows the current service
            ' type even if it changed after the collection was built.
            RefreshAvailableACCOUNTS()
            Return fAvailableACCOUNTS
        End Get
    End Property

    Public Sub RefreshAvailableACCOUNTS()
        ' Does nothing before the collection has been read or while no service type is set, so the
        ' list then keeps its previous filter, or none at first.
        If fAvailableACCOUNTS IsNot Nothing AndAlso Not IsNothing(SERVICE_TYPE) Then
            fAvailableACCOUNTS.CriteriaString = "ServicesType = '" & SERVICE_TYPE.Oid.ToString & "'"
        End If
    End Sub

    Private fCONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
    ''' <summary>
    ''' DataSourceProperty limits the choices to AvailableACCOUNTS, that is, to consumption types
    ''' whose ServicesType matches the chosen service type's Oid.
    ''' </summary>
    <ImmediatePostData(), DataSourceProperty("AvailableACCOUNTS"), RuleRequiredField("CONSUMPTION_TYPERequired", DefaultContexts.Save, "Consumption Type Is Required")> _
    Public Property CONSUMPTION_TYPE As BIS_CONSUMPTION_TYPES
        Get
            Return fCONSUMPTION_TYPE
        End Get
        Set(value As BIS_CONSUMPTION_TYPES)
            SetPropertyValue(Of BIS_CONSUMPTION_TYPES)("CONSUMPTION_TYPE", fCONSUMPTION_TYPE, value)
        End Set
    End Property

    Private fINSURANCE_AMT As Double
    <ImmediatePostData()> _
    Public Property INSURANCE_AMT As Double
        Get
            Return fINSURANCE_AMT
        End Get
        Set(value As Double)
            SetPropertyValue(Of Double)("INSURANCE_AMT", fINSURANCE_AMT, value)
        End Set
    End Property

    Private fSEWAGE As Boolean
    <ImmediatePostData()> _
    Public Property SEWAGE As Boolean
        Get
            Return fSEWAGE
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("SEWAGE", fSEWAGE, value)
        End Set
    End Property

    Private fNO_OF_ROOMS As Integer
    <ImmediatePostData()> _
    Public Property NO_OF_ROOMS As Integer
        Get
            Return fNO_OF_ROOMS
        End Get
        Set(value As Integer)
            SetPropertyValue("NO_OF_ROOMS", fNO_OF_ROOMS, value)
        End Set
    End Property

    Private fNO_OF_AMPERS As Integer
    <ImmediatePostData()> _
    Public Property NO_OF_AMPERS As Integer
        Get
            Return fNO_OF_AMPERS
        End Get
        Set(value As Integer)
            SetPropertyValue("NO_OF_AMPERS", fNO_OF_AMPERS, value)
        End Set
    End Property

    Private fLOCATION_ID As Integer
    <ImmediatePostData()> _
    Public Property LOCATION_ID As Integer
        Get
            Return fLOCATION_ID
        End Get
        Set(value As Integer)
            SetPropertyValue("LOCATION_ID", fLOCATION_ID, value)
        End Set
    End Property

    Private fNOTES As String
    <ImmediatePostData()> _
    Public Property NOTES As String
        Get
            Return fNOTES
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("NOTES", fNOTES, value)
        End Set
    End Property

    Private fAREA_NAME As AREANAME
    ''' <summary>
    ''' Marked NonPersistent, so this value lives only in memory and is recovered from AREA_NAMEP
    ''' after a reload.
    ''' </summary>
    <ImmediatePostData(), RuleRequiredField("AREA_NAMERequired", DefaultContexts.Save, "Area Name Is Required"), NonPersistent()> _
    Public Property AREA_NAME As AREANAME
        Get
            ' temp starts as Nothing on every call, so the lookup branch runs whenever AREA_NAMEP
            ' has text, and the cached field is returned only when that text is empty.
            Dim temp As AREANAME
            If IsNothing(temp) And Not String.IsNullOrEmpty(AREA_NAMEP) Then
                ' Finds the area whose AreaName equals the stored text; it returns Nothing if no
                ' area has that name.
                temp = Session.FindObject(Of AREANAME)(CriteriaOperator.Parse("AreaName = ?", AREA_NAMEP))
            Else
                temp = fAREA_NAME
            End If
            Return temp
        End Get
        Set(value As AREANAME)
            SetPropertyValue(Of AREANAME)("AREA_NAME", fAREA_NAME, value)
            ' Keeps the stored text and the base AREA_NAM in step with the chosen area; a null
            ' value clears both.
            AREA_NAMEP = If(fAREA_NAME Is Nothing, Nothing, fAREA_NAME.AreaName)
            MyBase.AREA_NAM = If(fAREA_NAME Is Nothing, Nothing, fAREA_NAME.AreaName)
        End Set
    End Property

    Private fAREA_NAMEP As String
    <ImmediatePostData()> _
    Public Property AREA_NAMEP As String
        Get
            Return fAREA_NAMEP
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("AREA_NAMEP", fAREA_NAMEP, value)
        End Set
    End Property

    Private fBLOCK As String
    <ImmediatePostData()> _
    Public Property BLOCK As String
        Get
            Return fBLOCK
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("BLOCK", fBLOCK, value)
        End Set
    End Property

    Private fQUARTER As String
    <ImmediatePostData()> _
    Public Property QUARTER As String
        Get
            Return fQUARTER
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("QUARTER", fQUARTER, value)
        End Set
    End Property

    Private fPARCEL As String
    <ImmediatePostData()> _
    Public Property PARCEL As String
        Get
            Return fPARCEL
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("PARCEL", fPARCEL, value)
        End Set
    End Property

    Private fSTREET_NAME As String
    <ImmediatePostData()> _
    Public Property STREET_NAME As String
        Get
            Return fSTREET_NAME
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("STREET_NAME", fSTREET_NAME, value)
        End Set
    End Property

    ''' <summary>
    ''' New agreements default to the STR_SIDE member named here until the user picks a side.
    ''' </summary>
    Private fSTREET_SIDE As STR_SIDE = STR_SIDE.يمين
    <ImmediatePostData()> _
    Public Property STREET_SIDE As STR_SIDE
        Get
            Return fSTREET_SIDE
        End Get
        Set(value As STR_SIDE)
            SetPropertyValue(Of STR_SIDE)("STREET_SIDE", fSTREET_SIDE, value)
        End Set
    End Property

    Private fBUILDING_NO As Integer
    <ImmediatePostData()> _
    Public Property BUILDING_NO As Integer
        Get
            Return fBUILDING_NO
        End Get
        Set(value As Integer)
            SetPropertyValue("BUILDING_NO", fBUILDING_NO, value)
        End Set
    End Property

    Private fHOME_NO As Integer
    <ImmediatePostData()> _
    Public Property HOME_NO As Integer
        Get
            Return fHOME_NO
        End Get
        Set(value As Integer)
            SetPropertyValue("HOME_NO", fHOME_NO, value)
        End Set
    End Property

    Private fBUILDING_TYPE As BIS_BUILDING_TYPE
    <ImmediatePostData()> _
    Public Property BUILDING_TYPE As BIS_BUILDING_TYPE
        Get
            Return fBUILDING_TYPE
        End Get
        Set(value As BIS_BUILDING_TYPE)
            SetPropertyValue(Of BIS_BUILDING_TYPE)("BUILDING_TYPE", fBUILDING_TYPE, value)
        End Set
    End Property

    Private fBUILDING_USE As BIS_BUILDING_USAGE
    <ImmediatePostData()> _
    Public Property BUILDING_USE As BIS_BUILDING_USAGE
        Get
            Return fBUILDING_USE
        End Get
        Set(value As BIS_BUILDING_USAGE)
            SetPropertyValue(Of BIS_BUILDING_USAGE)("BUILDING_USE", fBUILDING_USE, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must match the one declared on BIS_COUNTERS for XPO to pair the two
    ''' ends of this one-to-many link.
    ''' </summary>
    <Association("COUNTERS_TYPESS-BIS_AGREEMENTSS"), ImmediatePostData()> _
    Public ReadOnly Property COUNTERS_TYPESS As XPCollection(Of BIS_COUNTERS)
        Get
            Return GetCollection(Of BIS_COUNTERS)("COUNTERS_TYPESS")
        End Get
    End Property

    Private fRANK As Integer
    <ImmediatePostData()> _
    <RuleRequiredField("RANKRequired", DefaultContexts.Save, "Rank Is Required")> _
    Public Property RANK As Integer
        Get
            Return fRANK
        End Get
        Set(value As Integer)
            SetPropertyValue("RANK", fRANK, value)
        End Set
    End Property

    Private _bIS_CUSTOMER As BIS_CUSTOMER
    <ImmediatePostData(), Association("BIS_AGREEMENTSs-BIS_CUSTOMER")>
    Public Overloads Property BIS_CUSTOMER As BIS_CUSTOMER
        Get
            Return _bIS_CUSTOMER
        End Get
        Set(ByVal value As BIS_CUSTOMER)
            SetPropertyValue(Of BIS_CUSTOMER)("BIS_CUSTOMER", _bIS_CUSTOMER, value)
            ' During edits the customer is mirrored into the base RMIS_CUSTOMER, cast to
            ' tblRMISCustomer; a null customer clears the base value too.
            If Not (IsLoading Or IsSaving) Then
                MyBase.RMIS_CUSTOMER = CType(Me.BIS_CUSTOMER, tblRMISCustomer)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the per-service-type number that the MAX(AGREE_ID) query reads when numbering the next
    ''' agreement.
    ''' </summary>
    Private fAGREE_ID As Long
    <ImmediatePostData()>
    Public Overloads Property AGREE_ID As Long
        Get
            Return fAGREE_ID
        End Get
        Set(value As Long)
            SetPropertyValue(Of Long)("AGREE_ID", fAGREE_ID, value)
            ' Outside load and save, the field is overwritten with the base AGREEMENT_ID after the
            ' change is recorded, so the stored value follows AGREEMENT_ID rather than the value
            ' passed in.
            If Not (IsLoading Or IsSaving) Then
                fAGREE_ID = MyBase.AGREEMENT_ID
            End If
        End Set
    End Property
End Class
