' Persistent XPO business object for one configurable journal voucher status: a serial number,
' native and foreign names, three Boolean flags, and creation and last-update stamps.
' AfterConstruction fills the serial and all four stamps when a new instance is created. OnSaving
' then derives the serial again for a row not yet stored, and refreshes the last-update user and
' time on every save. Journal voucher headers point to a status through a one-to-many association.
' The row's audit history is read lazily through AuditTrail.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


''' <summary>
''' BaseObject supplies the row's own key, so SerialNo is separate from the row's identity and is
''' assigned only by the code below.
''' </summary>
<DefaultClassOptions> _
<XafDisplayName("ConfJournalVoucherStatus")> _
Public Class tblConfJournalVoucherStatus
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).

    ''' <summary>
    ''' XPO uses this constructor both for new rows and for rows loaded from the database, so
    ''' defaults for new rows live in AfterConstruction instead.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before every commit of this object, for inserts and updates alike.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The serial is recomputed only for an unsaved object, and only when at least one row
        ' exists, so MAX(SerialNo) has a value to add to. With stored serials 3 and 5, the new row
        ' gets 6, whatever the constructor assigned. Edited existing rows keep their serial.
        If Me.Session.IsNewObject(Me) AndAlso Me.Session.Evaluate(GetType(tblConfJournalVoucherStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            Me.SerialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfJournalVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
        ' The backing fields are written directly, which bypasses the LUUser setter and
        ' SetPropertyValue notifications; the stamp is refreshed on each save, including updates.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' AfterConstruction runs for newly created objects, not for loaded ones.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This serial is provisional, because another row may be stored before this one is saved;
        ' OnSaving derives it again.
        _serialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfJournalVoucherStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' At creation the creator and the last updater are the same user, looked up in this
        ' object's own session.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' SetPropertyValue stores the value and raises change notification only when the new value
    ''' differs from the current one.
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
    ''' Outside loading, any assigned value is discarded and the current user is stored instead. The
    ''' passed value is accepted only while XPO loads the row from the database.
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

    Private _makePositive As Boolean
    ''' <summary>
    ''' MakePositive, Inverte and Cancel are persisted as set; nothing in this class reads them.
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

    ''' <summary>
    ''' The association name must match the one on the tblJournalVoucherH reference, and the
    ''' collection lists the headers that point to this status.
    ''' </summary>
    <Association("tblJournalVoucherHs-tblConfJournalVoucherStatus")> _
    Public ReadOnly Property tblJournalVoucherHs() As XPCollection(Of tblJournalVoucherH)
        Get
            Return GetCollection(Of tblJournalVoucherH)("tblJournalVoucherHs")
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is fetched on first read and cached in changeHistory, so later
            ' reads on this instance reuse it.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
