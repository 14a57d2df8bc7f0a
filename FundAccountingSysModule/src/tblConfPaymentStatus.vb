' Persistent XPO business object describing one configurable payment status, with a serial number,
' native and foreign names, three Boolean flags, and creation and last-update stamps.
' AfterConstruction gives a new instance a provisional serial and stamps it with the current user
' and time. OnSaving recomputes the serial for an unsaved row and updates the last-update stamp on
' every save. Payment headers link to a status through a one-to-many association. The audit
' history is loaded on first access.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


''' <summary>
''' BaseObject provides the key, and SerialNo is a separate persisted number maintained by this
''' class.
''' </summary>
<DefaultClassOptions> _
<XafDisplayName("ConfPaymentStatus")> _
Public Class tblConfPaymentStatus
    Inherits BaseObject
    ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).

    Public Sub New(ByVal session As Session)
        ' Used both for new and for loaded objects; defaults for new rows are set in
        ' AfterConstruction.
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs before every commit of this object, for new and existing rows.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' A new row takes one more than the highest stored serial, but only when some row is
        ' already stored. With stored serials 1 and 7, the new row gets 8, even if it was built
        ' holding a different number. An existing row keeps its serial on update.
        If Me.Session.IsNewObject(Me) AndAlso Me.Session.Evaluate(GetType(tblConfPaymentStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
            Me.SerialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfPaymentStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        End If
        ' Writing the fields directly avoids the LUUser setter's rule and SetPropertyValue
        ' notification, and the stamp changes on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' XPO calls this for newly created objects only.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional value; another row may be stored before this one, which is why OnSaving
        ' derives the serial again.
        _serialNo = CLng(1 + Me.Session.Evaluate(GetType(tblConfPaymentStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Both the creator and the last-updater stamps start as the current user from this
        ' session.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _serialNo As Long
    ''' <summary>
    ''' SetPropertyValue records the change and raises notification only if the value actually
    ''' changes.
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
            ' Unless the object is being loaded, the assigned user is replaced with the current
            ' user. Stored values pass through only during loading.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _makePositive As Boolean
    ''' <summary>
    ''' MakePositive, Inverte and Cancel are stored as set; this class does not act on them.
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
    ''' The name must match the association on tblPaymentH, and the collection holds the payment
    ''' headers that point here.
    ''' </summary>
    <Association("tblPaymentHs-tblConfPaymentStatus")> _
    Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Loaded once on first access and cached in changeHistory for the life of the
            ' instance.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
