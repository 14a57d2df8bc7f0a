' Defines a persistent status record that credit-note headers refer to. It holds a serial number,
' two status name strings, a MakePositive string and creation and last-change stamps.
' AfterConstruction numbers a new record and fills all four stamps, and OnSaving then refreshes
' only LUUser and LUDate on each save. Both hooks write backing fields directly, while ordinary
' edits go through SetPropertyValue. The AuditTrail and tblRMISCreditNoteHs collections are
' read-only and are fetched from the session when first read.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel

''' <summary>
''' XafDisplayName gives the XAF UI the caption ConfRMISCreditNoteStatus for this class instead of
''' its type name.
''' </summary>
<DefaultClassOptions> _
  <DevExpress.ExpressApp.DC.XafDisplayName("ConfRMISCreditNoteStatus")> _
Public Class tblConfRMISCreditNoteStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs before each commit of a new or edited record, so the LU pair names whoever saved last.
    ''' The user is fetched through this object's own Session because XPO requires a referenced
    ''' object to live in the same session.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Session.Evaluate returns an Object holding the highest SerialNo of this class, so the
        ' sum is worked out at run time: a top value of 7 gives 8. Assigning the field skips the
        ' change notification that SetPropertyValue would raise.
        _SerialNo = 1 + Session.Evaluate(GetType(tblConfRMISCreditNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        ' AfterConstruction runs only for objects created in code, never for rows loaded from
        ' storage. CRUser and CRDate are therefore set once here, and this class does not change
        ' them later.
        Me._CRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._CRDate = DateTime.Now
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Private _statusNativeName As String
    Private _serialNo As Long
    <ImmediatePostData()> _
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    <ImmediatePostData()> _
    Public Property StatusNativeName() As String
        Get
            Return _statusNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusNativeName", _statusNativeName, value)
        End Set
    End Property
    Private _statusForigenName As String
    <ImmediatePostData()> _
    Public Property StatusForigenName() As String
        Get
            Return _statusForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("StatusForigenName", _statusForigenName, value)
        End Set
    End Property
    Private _cRDate As DateTime
    <ImmediatePostData()> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <ImmediatePostData()> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property
    Private _makePositive As String
    <ImmediatePostData()> _
    Public Property MakePositive() As String
        Get
            Return _makePositive
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("MakePositive", _makePositive, value)
        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    <ImmediatePostData()> _
  Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Built on first read and kept in changeHistory, so later reads reuse the same
            ' collection.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' XPO pairs this end with the tblRMISCreditNoteH property carrying the same association name.
    ''' GetCollection must be passed this property's exact name.
    ''' </summary>
    <Association("tblRMISCreditNoteHs-tblConfRMISCreditNoteStatus"), ImmediatePostData()> _
    Public ReadOnly Property tblRMISCreditNoteHs() As XPCollection(Of tblRMISCreditNoteH)
        Get
            Return GetCollection(Of tblRMISCreditNoteH)("tblRMISCreditNoteHs")
        End Get
    End Property
End Class
