' Persistent XPO business object for one configurable obligation status, holding a serial number,
' native and foreign names, three Boolean flags, and creator and last-updater stamps. A new
' instance gets a provisional serial and all stamps in AfterConstruction. OnSaving replaces the
' serial for a row not yet stored and renews the last-update stamp on each save. Obligation
' headers reference a status through a one-to-many association. The audit history is loaded on
' demand.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Identity comes from BaseObject's key; SerialNo is an ordinary persisted number kept in sequence
''' by OnSaving and AfterConstruction.
''' </summary>
<DefaultClassOptions> _
<XafDisplayName("ConfObligationStatus")> _
Public Class tblConfObligationStatus
    Inherits BaseObject
    ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).

    Public Sub New(ByVal session As Session)
        ' The same constructor serves object creation and loading, so nothing here sets defaults.
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Called before each commit of this object, whether it is being inserted or updated.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only a row that is still new and has at least one stored sibling gets a fresh serial.
        ' Stored serials 2, 4 and 9 give 10, so gaps are not filled. An update leaves SerialNo
        ' unchanged.
        If Me.Session.IsNewObject(Me) AndAlso Me.Session.Evaluate(GetType(tblConfObligationStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            Me.SerialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfObligationStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
        ' Assigning the fields directly skips the LUUser setter and change notification, and the
        ' stamp is renewed on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' Called only when a new object is constructed, never for rows read from the database.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional value only; OnSaving recomputes it in case rows were stored in the meantime.
        _serialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfObligationStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Creator and last updater both start as the current user, resolved in this object's
        ' session.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' Each setter here uses SetPropertyValue, which updates the field and notifies listeners only
    ''' on a real change.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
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

    Private _makePositive As Boolean
    ''' <summary>
    ''' The three flags are stored as given; no code in this class interprets them.
    ''' </summary>
    Public Property MakePositive() As Boolean
        Get
            Return _makePositive
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MakePositive", _makePositive, value)
        End Set
    End Property

    Private _Inverte As Boolean
    Public Property Inverte() As Boolean
        Get
            Return _Inverte
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Inverte", _Inverte, value)
        End Set
    End Property

    Private _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Cancel", _Cancel, value)
        End Set
    End Property

    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    ''' <summary>
    ''' When not loading, the argument is ignored and the current user replaces it. While loading,
    ''' the stored user is taken as is.
    ''' </summary>
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Paired by name with the association on tblObligationsH, and lists the obligation headers
    ''' referencing this status.
    ''' </summary>
    <Association("tblObligationsHs-tblConfObligationStatus")> _
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is retrieved once per instance and then served from changeHistory.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
