' Persistent status record for complex receipts, holding native and foreign names, three Boolean
' flags, creation and last-update stamps, an audit trail and the receipt headers linked to it.
' AfterConstruction, run by XPO only for newly created objects, assigns a provisional serial of
' one more than the stored maximum and stamps the creator and updater with the current security
' user and time. OnSaving recomputes that serial for a new object if rows already exist, and
' refreshes the last-update user and date on every save.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions> _
Public Class tblConfComplexReceiptStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' if (!IsLoading){
        '  It is now OK to place your initialization code here.
        ' }
        ' or as an alternative, move your initialization code into the AfterConstruction method.

    End Sub
    ''' <summary>
    ''' Renumbering at save picks up rows stored since construction: built when the maximum was 3,
    ''' with another row saved as 4 meanwhile, this object is saved as 5.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' When no rows are stored, COUNT is 0 and the serial from AfterConstruction is kept.
            If (Session.Evaluate(GetType(tblConfComplexReceiptStatus), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And())) > 0 Then
                SerialNo = CLng(1 + Session.Evaluate(GetType(tblConfComplexReceiptStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
            End If
        End If
        ' Applies to every save, not only new objects, and assigns the fields directly so that the
        ' LUUser setter and SetPropertyValue are bypassed.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Evaluates MAX(SerialNo) over all stored receipt status rows with an empty criteria; a
        ' maximum of 5 yields 6.
        _serialNo = CLng(1 + Session.Evaluate(GetType(tblConfComplexReceiptStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
        ' Both user stamps are loaded into this object's session by the current user's key.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' A running number for status rows, distinct from the BaseObject key.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _statusNativeName As String
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Dim _statusForigenName As String
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Except during loading, whatever is assigned is replaced by the current security
            ' user; loading keeps the stored value so existing records read back unchanged.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' MakePositive, Inverte and Cancel are only persisted here; no logic in this class uses them.
    ''' </summary>
    Private _makePositive As Boolean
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

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit trail is loaded once on first access and then returned from the cached
            ' field.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' This is the collection end of a one-to-many association; the association name has to be
    ''' identical on the tblComplexReceiptH reference.
    ''' </summary>
    <Association("tblComplexReceiptHs-tblConfComplexReceiptStatus")> _
    Public ReadOnly Property tblComplexReceiptHs() As XPCollection(Of tblComplexReceiptH)
        Get
            ' The name passed to GetCollection has to match this property's name for the
            ' association to resolve.
            Return GetCollection(Of tblComplexReceiptH)("tblComplexReceiptHs")
        End Get
    End Property
End Class
