' Records one status change on a credit note header as an XPO persistent object: the previous and
' new status, the user, and a transaction date, linked to the header through an association.
' AfterConstruction stamps a new object with the current security user and time as both creator
' and last updater. OnSaving refreshes the last-update pair before each commit. AuditTrail loads
' this object's audit entries on first access and caches them.
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports System.ComponentModel
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp

<DefaultClassOptions> _
<XafDisplayName("Credit Note Doc Status")> _
Public Class tblCreditNoteDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs on every save, so LUUser and LUDate hold whoever last committed. It writes the backing
    ''' fields directly, which bypasses the LUUser setter's logic.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' GetObjectByKey fetches the user through this object's own session, which XPO needs for a
        ' reference that is saved with it.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now
    End Sub
    ''' <summary>
    ''' XPO calls this only for newly created objects, not for ones loaded from the database, so the
    ''' creation stamps are set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = System.DateTime.Now

        ' Uses the same user and time as creation, so an unsaved record shows matching created and
        ' last-updated values.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = System.DateTime.Now

    End Sub

    Private _prevStatus As tblConfCreditNoteStatus
    Public Property PrevStatus() As tblConfCreditNoteStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As tblConfCreditNoteStatus)
            ' SetPropertyValue flags the object as modified and raises change notification, unlike
            ' the direct field writes in OnSaving.
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property


    Private _newStatus As tblConfCreditNoteStatus
    Public Property NewStatus() As tblConfCreditNoteStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As tblConfCreditNoteStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    Private _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property

    Private _dateTransaction As DateTime
    Public Property DateTransaction As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
            Return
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
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the assigned value is replaced with the current user. While XPO
            ' loads a stored record, the persisted value is kept as is.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _tblCreditNoteH As tblCreditNoteH
    ''' <summary>
    ''' XPO pairs this reference with a collection on tblCreditNoteH by this association name, so
    ''' both sides must use the identical string.
    ''' </summary>
    <Association("tblCreditNoteDocStatuses-tblCreditNoteH")> _
    Public Property tblCreditNoteH() As tblCreditNoteH
        Get
            Return _tblCreditNoteH
        End Get
        Set(ByVal value As tblCreditNoteH)
            SetPropertyValue("tblCreditNoteH", _tblCreditNoteH, value)
        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The collection is fetched on first read and reused afterwards for the life of this
            ' instance.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
