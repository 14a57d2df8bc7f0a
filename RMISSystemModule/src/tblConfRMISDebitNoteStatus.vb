' Defines a persistent status record that debit-note headers refer to. It has a serial number, two
' status name strings, a MakePositive string and two user-and-date stamp pairs. A new record is
' numbered and stamped in AfterConstruction, and OnSaving overwrites LUUser and LUDate on every
' later save while CRUser and CRDate keep their first values. The hooks set backing fields
' directly, and the public setters route through SetPropertyValue. Audit entries and the linked
' tblRMISDebitNoteH headers come back as session-fetched collections.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel

<DefaultClassOptions> _
Public Class tblConfRMISDebitNoteStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Called by XPO just before the record is written, so every commit, including the first,
    ''' restamps the LU pair with the current user and clock.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Loading the user in this object's Session keeps the reference in the same session, which
        ' XPO needs in order to persist it.
        Me._LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes the largest SerialNo already stored for this class and adds one, so after 1, 2 and
        ' 4 the next record gets 5, and gaps are not refilled. The Object returned by Evaluate is
        ' added at run time under late binding.
        _SerialNo = 1 + Session.Evaluate(GetType(tblConfRMISDebitNoteStatus), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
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
            ' SetPropertyValue stores the value and raises the change notice that XPO and XAF rely
            ' on. Direct field writes, as in the hooks above, raise none.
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
            ' First access asks AuditedObjectWeakReference for this record's audit items and
            ' caches them, and later accesses return the cached collection.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' The association name must equal the one on the tblRMISDebitNoteH side for XPO to link both
    ''' ends.
    ''' </summary>
    <Association("tblRMISDebitNoteHs-tblConfRMISDebitNoteStatus"), ImmediatePostData()> _
    Public ReadOnly Property tblRMISDebitNoteHs() As XPCollection(Of tblRMISDebitNoteH)
        Get
            Return GetCollection(Of tblRMISDebitNoteH)("tblRMISDebitNoteHs")
        End Get
    End Property
End Class
