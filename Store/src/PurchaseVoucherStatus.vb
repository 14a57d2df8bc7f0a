' Defines a stored, numbered status record that a PurchaseVoucherH points to. It carries audit
' data for creation and last update, plus several boolean flags. AfterConstruction gives a new
' record a provisional serial number and stamps both creator and updater with the current security
' user and time. OnSaving runs later; it renumbers a record that is still unsaved against the
' stored maximum and refreshes the update stamp on every save. QuotationRequestH reads
' MakePositive through its PurchaseVoucherH to freeze its total and disable its view items.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security

''' <summary>
''' DefaultClassOptions makes the class available in the application's navigation and reports, as
''' for the other records here.
''' </summary>
<DefaultClassOptions()> _
Public Class PurchaseVoucherStatus
    Inherits BaseObject ' For other options, see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument113146

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only a record not yet in the database is renumbered, and only when at least one record
        ' is already stored. COUNT() and MAX(SerialNo) run with an empty And(), which applies no
        ' filter. With nothing stored, the number given in AfterConstruction is kept.
        If Session.IsNewObject(Me) AndAlso (Session.Evaluate(GetType(PurchaseVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
            ' Reading the maximum again at save time accounts for records saved after this one was
            ' built. Built when the maximum was 4, it got 5; if another record saved 5 in the
            ' meantime, this one becomes 6.
            Me.SerialNo = 1 + Session.Evaluate(GetType(PurchaseVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        ' The update stamp is written straight to the fields, so it bypasses the LUUser setter and
        ' raises no change notification. It is refreshed on every save, whether the record is new
        ' or not.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Gives the new record a provisional serial number one above the stored maximum, which
    ''' OnSaving may raise again before the first save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        '// If im a new object inset the max ID
        _serialNo = 1 + Session.Evaluate(GetType(PurchaseVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' Creator and updater both start as the current user, looked up by CurrentUserId in this
        ' object's own session, each stamped with the time of construction. Later saves change
        ' only the update pair.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        '// Set LU data
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusNativeName", _statusNativeName, value)
        End Set
    End Property

    Private _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    '* Creation Date 
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    '* Creator User 
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    '* Last Modify Date 
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    '* Last Modify User 
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, whatever value is assigned is replaced by the current user. Only
            ' while the object is being read from storage is the given value kept.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' When this flag is true on the status linked to a QuotationRequestH's PurchaseVoucherH, that
    ''' header stops recomputing its TotalPrice from its lines, and its appearance rule disables its
    ''' view items.
    ''' </summary>
    Private _makePositive As Boolean
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("MakePositive", _makePositive, value)
        End Set
    End Property
    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Inverte", _Inverte, value)
        End Set
    End Property
    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property

    Private _TransmitToPurchases As Boolean

    Public Property TransmitToPurchases As Boolean
        Get
            Return _TransmitToPurchases
        End Get
        Set(ByVal value As Boolean)
            ' Assigns the field directly rather than through SetPropertyValue, so no OnChanged is
            ' raised for this flag.
            _TransmitToPurchases = value
        End Set
    End Property
End Class
