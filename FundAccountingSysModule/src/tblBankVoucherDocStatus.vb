' Defines a persistent XPO record of one status change on a bank voucher, holding the previous and
' new status, a user, a transaction date and a link to the voucher header. Creation stamps are
' filled once in AfterConstruction, and last-update stamps are refreshed in OnSaving before each
' save. The audit trail is fetched from the session on first read and then cached for the object's
' lifetime.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Reflection
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp

''' <summary>
''' The XAF DefaultClassOptions attribute exposes this class in the application's navigation and
''' reports without extra model setup.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptionsAttribute>
Public Class tblBankVoucherDocStatus
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Private _user As SecuritySystemUser
    Private _newStatus As tblConfBankVoucherStatus
    Private _prevStatus As tblConfBankVoucherStatus
    Private _tblBankVoucherH As tblBankVoucherH
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _dateTransaction As DateTime
    ''' <summary>
    ''' Writes the backing fields directly, so no property-change notification is raised. The
    ''' current user is resolved by CurrentUserId inside this object's own session, which keeps the
    ''' reference valid for the same save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _lUDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _lUDate = DateTime.Now
    End Sub 'OnSaving
    ''' <summary>
    ''' XPO calls this only for newly created objects, not ones loaded from storage. CRUser and
    ''' CRDate are therefore stamped once, and persisted values are restored through the setters on
    ''' load.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _cRDate = DateTime.Now
    End Sub 'AfterConstruction
    Public Property PrevStatus As tblConfBankVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfBankVoucherStatus)
            ' SetPropertyValue compares the old and new values and raises change notification, so
            ' XPO marks the object dirty only on a real change.
            SetPropertyValue(Of tblConfBankVoucherStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus As tblConfBankVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfBankVoucherStatus)
            SetPropertyValue(Of tblConfBankVoucherStatus)("NewStatus", _newStatus, value)
        End Set
    End Property
    Public Property User As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property
    Public Property DateTransaction As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' Outside loading, the passed value is ignored and the logged-in user is stored
            ' instead. Only values read back from the database keep what was saved.
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, If(IsLoading, value, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)))
        End Set
    End Property

    ''' <summary>
    ''' XPO pairs this reference with the collection that carries the same association name, so
    ''' assigning a header also lists this record under it.
    ''' </summary>
    <Association("tblBankVoucherDocStatuses-tblBankVoucherH")>
    Public Property tblBankVoucherH As tblBankVoucherH
        Get
            Return _tblBankVoucherH
        End Get
        Set(value As tblBankVoucherH)
            SetPropertyValue(Of tblBankVoucherH)("tblBankVoucherH", _tblBankVoucherH, value)
        End Set
    End Property
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Built on first access and then reused, so later entries are not reflected until a
            ' new instance is loaded.
            If changeHistory Is Nothing Then changeHistory = DevExpress.Persistent.BaseImpl.AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            Return changeHistory
        End Get
    End Property
End Class
