' Persistent XPO business object for one configurable sales invoice status, with a serial number,
' native and foreign names, three Boolean flags, and creation and last-update stamps.
' AfterConstruction gives a new instance a provisional serial and current-user stamps. OnSaving
' settles the serial of an unsaved row against both stored rows and other rows pending in the same
' session, and refreshes the last-update stamp on each save. Sales invoice headers reference a
' status through a one-to-many association. The audit history is loaded lazily.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


''' <summary>
''' BaseObject supplies the key, so SerialNo is an ordinary persisted number kept in sequence by
''' this class.
''' </summary>
<DefaultClassOptions> _
<XafDisplayName("ConfSalesInvoiceStatus")> _
Public Class tblConfSalesInvoiceStatus
    Inherits BaseObject
    ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).

    Public Sub New(ByVal session As Session)
        ' XPO calls this for new and loaded objects alike, so defaults live in AfterConstruction.
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new row's serial is refreshed at save time because another row may have been stored
        ' since construction. Stored serials 1, 2 and 6 give 7. Numbers of deleted rows are not
        ' reused. If no row is stored yet, the constructor value is kept. The serial is also raised
        ' above other rows saved in the same session.
        If Me.Session.IsNewObject(Me) Then
            ' Starts from the current serial, which is the constructor value or one set by the
            ' user, and only ever raises it.
            Dim nextSerial As Long = Me.SerialNo
            If Me.Session.Evaluate(GetType(tblConfSalesInvoiceStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                nextSerial = CLng(1 + Me.Session.Evaluate(GetType(tblConfSalesInvoiceStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If
            ' One pass is enough, because nextSerial only grows and any pending row already passed
            ' was below the value it had then. Two new rows A and B both built holding 5, with a
            ' stored maximum of 4: saving A sees B at 5, so A becomes 6; saving B then sees A at
            ' 6, so B becomes 7.
            For Each obj As Object In Me.Session.GetObjectsToSave()
                Dim other As tblConfSalesInvoiceStatus = TryCast(obj, tblConfSalesInvoiceStatus)
                ' The comparison is greater-or-equal, so a pending row holding exactly nextSerial
                ' also pushes it up by one.
                If other IsNot Nothing AndAlso other IsNot Me AndAlso other.SerialNo >= nextSerial Then
                    nextSerial = other.SerialNo + 1
                End If
            Next
            Me.SerialNo = nextSerial
        End If
        ' Direct field writes skip the LUUser setter and change notification, and the stamp is
        ' refreshed on every save, updates included.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' Runs only when a new object is constructed.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional; OnSaving recomputes it against stored and pending rows.
        _serialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfSalesInvoiceStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Creator and last updater both start as the current user from this session.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' SetPropertyValue assigns the field and notifies only when the value changes.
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
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' When not loading, the assigned value is ignored and the current user is stored;
            ' during loading, the stored user is accepted.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _makePositive As Boolean
    ''' <summary>
    ''' MakePositive, Inverte and Cancel are persisted as set; this class does not read them.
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
    ''' Paired by name with the association on tblSalesInvoiceH, and lists the invoice headers
    ''' pointing to this status.
    ''' </summary>
    <Association("tblSalesInvoiceHs-tblConfSalesInvoiceStatus")> _
    Public ReadOnly Property tblSalesInvoiceHs() As XPCollection(Of tblSalesInvoiceH)
        Get
            Return GetCollection(Of tblSalesInvoiceH)("tblSalesInvoiceHs")
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is fetched on first access and cached in changeHistory.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
