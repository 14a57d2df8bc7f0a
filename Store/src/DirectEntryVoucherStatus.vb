' Persistent XPO lookup of direct-entry voucher statuses, each with a native and a foreign name,
' three flags (MakePositive, Inverte, Cancel) and audit stamps. Serials count up.
' AfterConstruction takes the highest stored SerialNo plus one. For a new status, when stored rows
' exist, OnSaving recomputes that value and lifts it above any other status waiting to be saved in
' the same session. Creator and last-updater are the current security user at construction, and
' each save refreshes the last-updater and time.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
<DefaultClassOptions()> _
Public Class DirectEntryVoucherStatus
    Inherits BaseObject
    Private _makePositive As Boolean
    Private _Inverte As Boolean
    Private _Cancel As Boolean
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _statusNativeName As String
    Private _serialNo As Long
    Private _statusForigenName As String
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new objects are renumbered; an existing status keeps its serial on later saves.
        If Session.IsNewObject(Me) Then
            ' With an empty table the serial from AfterConstruction stands.
            If Session.Evaluate(GetType(DirectEntryVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(DirectEntryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
                ' It is also raised above other statuses saved alongside it.
                For Each pending As Object In Session.GetObjectsToSave()
                    Dim other As DirectEntryVoucherStatus = TryCast(pending, DirectEntryVoucherStatus)
                    If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= Me.SerialNo Then
                        Me.SerialNo = other.SerialNo + 1
                    End If
                Next
            End If
        End If
        ' Last-updater fields are written directly on every save, new or existing, skipping the
        ' LUUser setter.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional serial, the highest stored SerialNo plus one; OnSaving may raise it.
        _serialNo = 1 + Session.Evaluate(GetType(DirectEntryVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        ' Place here your initialization code.
    End Sub

    ''' <summary>
    ''' DirectEntryVoucherH picks the status whose SerialNo is 1 as its default, so changing a
    ''' status's serial changes which status new headers start with.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Whatever value is assigned, the stored user is always the current user.
            ' Assignments made while loading keep the stored value.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' MakePositive, Inverte and Cancel are only stored here; no code in this class reads them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, Value)
        End Set
    End Property
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property
End Class
