' Persists one status change of a receipt header: the previous and new status, the user, the
' transaction date and a link to a tblReceiptH through a two-sided XPO association. Creation and
' last-update stamps are filled in automatically: AfterConstruction sets all four for a new
' object, and OnSaving renews the last-update pair before each save. Outside of loading, the
' LUUser setter replaces any assigned value with the current user. The audit trail is fetched from
' the session on first access and then kept.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp

<DefaultClassOptions> _
<DevExpress.ExpressApp.DC.XafDisplayName("Receipt Doc Status")> _
Public Class tblReceiptDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' This runs only for a newly created object, not when one is loaded. It writes the backing
    ''' fields directly, so these first stamps raise no change notification. Each user is looked up
    ''' by SecuritySystem.CurrentUserId in this object's own session, so the reference belongs to
    ''' the same session as the record.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        Me._CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._CRDate = Date.Now
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = Date.Now
    End Sub

    ''' <summary>
    ''' This renews only the last-update pair at each save, so CRUser and CRDate keep their creation
    ''' values. It writes the field directly, so the LUUser setter's swap to the current user is not
    ''' involved here.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        Me._LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me._LUDate = Date.Now
    End Sub

    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _prevStatus As tblConfReceiptStatus
    Private _newStatus As tblConfReceiptStatus
    Private _tblReceiptH As tblReceiptH
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _dateTransaction As Date
     
    Public Property PrevStatus() As tblConfReceiptStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As tblConfReceiptStatus)
            ' SetPropertyValue stores the value and raises a change notification under the given
            ' name, so the string must match the property name.
            SetPropertyValue(Of tblConfReceiptStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As tblConfReceiptStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As tblConfReceiptStatus)
            SetPropertyValue(Of tblConfReceiptStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' User is a separate persisted reference from CRUser and LUUser, and nothing in this class
    ''' fills it automatically.
    ''' </summary>
    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("User", _user, value)

        End Set
    End Property


    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            ' Nothing here assigns DateTransaction, so a new record keeps Date's default value
            ' until it is set.
            SetPropertyValue("DateTransaction", _dateTransaction, value)

        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' XPO pairs this reference with the collection side of tblReceiptH by this association name,
    ''' so both sides must use the same string.
    ''' </summary>
    <Association("tblReceiptDocStatuses-tblReceiptH")> _
    Public Property tblReceiptH() As tblReceiptH
        Get
            Return _tblReceiptH
        End Get
        Set(ByVal value As tblReceiptH)
            SetPropertyValue(Of tblReceiptH)("tblReceiptH", _tblReceiptH, value)
        End Set
    End Property

    Private changeHistory As DevExpress.Xpo.XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The collection is built on the first read and cached in changeHistory, so later
            ' reads reuse the same instance instead of querying again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property


End Class
