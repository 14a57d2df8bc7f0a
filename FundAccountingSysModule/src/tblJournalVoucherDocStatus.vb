' Records one status transition of a journal voucher: the previous and new status, the acting
' user, the transaction date and the owning voucher, plus creation and last-update stamps.
' AfterConstruction stamps both the creator and the last updater with the current security user
' and the present time, and OnSaving refreshes the last-update pair on every save. This class
' never fills User or DateTransaction itself. The AuditDate, PostingDate and CreatingDate
' properties of tblJournalVoucherH read exactly those two values, picking the rows whose NewStatus
' has a particular native name.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy


<DefaultClassOptions(),
 XafDisplayName("Journal Voucher Doc Status")>
Public Class tblJournalVoucherDocStatus
    Inherits BaseObject
    Dim _dateTransaction As Date
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The stamp is written to the backing fields rather than through the properties, so no
        ' change notification is raised. It is renewed on each save, including the first.
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now

    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Setting the fields directly keeps the LUUser setter out of construction and raises no
        ' OnChanged. Creator and last updater start out as the same user with the same time.
        Me._cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = Date.Now
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' NewStatus.StatusNativeName is the value tblJournalVoucherH filters on when it looks for the
    ''' row of a given stage.
    ''' </summary>
    Dim _prevStatus As tblConfJournalVoucherStatus
    Public Property PrevStatus As tblConfJournalVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfJournalVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Dim _newStatus As tblConfJournalVoucherStatus
    Public Property NewStatus As tblConfJournalVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfJournalVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' tblJournalVoucherH reads UserName from this user for its auditor, poster and creator names.
    ''' </summary>
    Dim _user As SecuritySystemUser
    Public Property User As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    ''' <summary>
    ''' tblJournalVoucherH returns this value as the audit, posting or creating date, so an unset
    ''' value shows there as the default Date.
    ''' </summary>
    Public Property DateTransaction As Date
        Get
            Return _dateTransaction
        End Get
        Set(value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set

    End Property
    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get

        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set

    End Property
    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get

        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property


    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get

        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored and the current user is stored instead. While loading,
            ' the stored user is taken as read.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set


    End Property
    ''' <summary>
    ''' This is the reference side of the tblJournalVoucherDocStatuses association, so setting it
    ''' puts the row into that voucher's status collection.
    ''' </summary>
    Dim _tblJournalVoucherH As tblJournalVoucherH
    <Association("tblJournalVoucherDocStatuses-tblJournalVoucherH")>
    Public Property tblJournalVoucherH() As tblJournalVoucherH
        Get
            Return _tblJournalVoucherH
        End Get
        Set(ByVal value As tblJournalVoucherH)
            SetPropertyValue("tblJournalVoucherH", _tblJournalVoucherH, value)
        End Set
    End Property

    ''' <summary>
    ''' The audit trail is loaded on the first read and then reused from changeHistory.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property


End Class
