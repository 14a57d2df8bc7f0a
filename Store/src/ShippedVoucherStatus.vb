' Defines a persistent status that a shipped voucher can carry, with native and foreign names,
' three stored flags, and creation and last-update audit fields. A new status gets the next serial
' number when constructed. If other statuses are already stored, the number is worked out again
' from the stored maximum when the status is first saved. Every save stamps the current user and
' time as the last update. ShippedVoucherH assigns the status whose SerialNo is 1 to each new
' voucher.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation

<DefaultClassOptions> _
Public Class ShippedVoucherStatus
    Inherits BaseObject

    Dim _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, Value)
        End Set
    End Property

    ''' <summary>
    ''' Changing which record holds 1 changes the default status of new shipped vouchers.
    ''' </summary>
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, Value)
        End Set
    End Property

    Dim _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal Value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, Value)
        End Set
    End Property

    Dim _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, Value)
        End Set
    End Property

    Dim _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            ' Whatever value is assigned, the current user is stored. Assignments while loading
            ' keep the stored value.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' MakePositive, Inverte and Cancel are stored flags with no logic in this class; their effect
    ''' depends on the code that reads them.
    ''' </summary>
    Dim _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, Value)
        End Set
    End Property

    Dim _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property

    Dim _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' For a new status, the serial number is recomputed at save whenever any status is already
    ''' stored. For example, if MAX(SerialNo) is 3, the status becomes 4, even when 4 was proposed
    ''' at construction and another status took it first. The very first status keeps the number
    ''' from AfterConstruction.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(ShippedVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(ShippedVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' The fields are set directly, bypassing the LUUser setter and change notifications.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Runs only for new objects. Unlike ShippedVoucherH, the serial number is written to the
    ''' field, so no change notification is raised and no earlier number is kept.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _serialNo = 1 + Session.Evaluate(GetType(ShippedVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

End Class
