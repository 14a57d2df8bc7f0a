' Records one payment status change for a payment header: the previous and new configured status,
' the user, the transaction date and the owning tblPaymentH. The object fills its own creation and
' last-update stamps. AfterConstruction sets both pairs once when a new object is built, and
' OnSaving refreshes the last-update pair on every save. Outside loading, the LUUser setter
' ignores the value it is given and stores the current user, so the update stamp cannot name
' anyone else. AuditTrail returns the framework's audit records for this instance; they are
' fetched on first access and then cached.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
<DefaultClassOptions, XafDisplayName("Payment Doc Status")> _
Public Class tblPaymentDocStatus
    Inherits BaseObject
    Public Sub New(session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' Runs before the object is written. It assigns the backing fields directly, so the update
    ''' stamps change without going through SetPropertyValue and raise no property-change
    ''' notification.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Runs only for objects created in code, not for objects loaded from storage, so CRUser and
    ''' CRDate are set exactly once. The LU pair starts with the same values until OnSaving
    ''' overwrites it on each save.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        ' Place your initialization code here (https://documentation.devexpress.com/eXpressAppFramework/CustomDocument112834.aspx).
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Private _user As SecuritySystemUser
    Private _newStatus As tblConfPaymentStatus
    Private _prevStatus As tblConfPaymentStatus
    Public Property PrevStatus() As tblConfPaymentStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfPaymentStatus)
            SetPropertyValue(Of tblConfPaymentStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus() As tblConfPaymentStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfPaymentStatus)
            SetPropertyValue(Of tblConfPaymentStatus)("NewStatus", _newStatus, value)
        End Set
    End Property
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property
    Private _dateTransaction As DateTime
    Public Property DateTransaction() As DateTime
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
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            ' While the object is loading, the stored value is kept as read. At any other time the
            ' assigned value is discarded and replaced by the user found for
            ' SecuritySystem.CurrentUserId.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The name must match the Association attribute on the tblPaymentH side so that XPO pairs both
    ''' ends into one one-to-many link.
    ''' </summary>
    <Association("tblPaymentDocStatuses-tblPaymentH")>
    Public Property tblPaymentH() As tblPaymentH
        Get
            Return _tblPaymentH
        End Get
        Set(value As tblPaymentH)
            SetPropertyValue(Of tblPaymentH)("tblPaymentH", _tblPaymentH, value)
        End Set
    End Property
    Private _tblPaymentH As tblPaymentH

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is queried once per instance and then reused, so audit rows
            ' added later are not picked up through this same instance.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property


End Class
