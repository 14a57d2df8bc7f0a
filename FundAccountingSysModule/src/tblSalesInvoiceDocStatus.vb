' Persistent XPO business object that records one status change of a sales invoice: the previous
' and new status, a user, a transaction date, and the invoice header it belongs to. Creation and
' last-update stamps are filled automatically. AfterConstruction stamps both pairs when a new
' object is created. OnSaving refreshes the last-update pair on every save, using the current
' security user looked up in the object's own session. AuditTrail loads the object's change
' history on first access and then reuses it.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports System.Linq
Imports DevExpress.Persistent.Base
Imports System
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions, DevExpress.ExpressApp.DC.XafDisplayName("SalesInvoiceDocStatus")>
Public Class tblSalesInvoiceDocStatus
    Inherits BaseObject
    'Fields...
    Dim fUser As SecuritySystemUser
    Dim fNewStatus As tblConfSalesInvoiceStatus
    Dim fPrevStatus As tblConfSalesInvoiceStatus
    ''' <summary>
    ''' Unlike CRDate and LUDate, this date and fUser are never stamped here, so they hold only what
    ''' callers assign.
    ''' </summary>
    Dim fDateTransaction As DateTime
    Dim fSalesInvoice As tblSalesInvoiceH
    Dim fLUUser As SecuritySystemUser
    Dim fLUDate As DateTime
    Dim fCRUser As SecuritySystemUser
    Dim fCRDate As DateTime


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '    It is now OK to place your initialization code here.
        ' End If
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' The user is fetched through this object's session because XPO does not let an object
        ' reference one from a different session. The field is written directly, so the LUUser
        ' setter's override logic and change notification are bypassed.
        Me.fLUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.fLUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.fCRUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.fCRDate = Date.Now
        Me.fLUUser = MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        Me.fLUDate = Date.Now
    End Sub
    Public Property PrevStatus() As tblConfSalesInvoiceStatus
        Get
            Return Me.fPrevStatus
        End Get
        Set(ByVal value As tblConfSalesInvoiceStatus)
            SetPropertyValue("PrevStatus", Me.fPrevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As tblConfSalesInvoiceStatus
        Get
            Return Me.fNewStatus
        End Get
        Set(ByVal value As tblConfSalesInvoiceStatus)
            SetPropertyValue("NewStatus", Me.fNewStatus, value)
        End Set
    End Property

    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me.fUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", Me.fUser, Value)
        End Set
    End Property
    Public Property DateTransaction() As DateTime
        Get
            Return Me.fDateTransaction
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("DateTransaction", Me.fDateTransaction, Value)
        End Set
    End Property
    Public Property CRDate() As DateTime
        Get
            Return Me.fCRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", Me.fCRDate, Value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me.fCRUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", Me.fCRUser, Value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return Me.fLUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", Me.fLUDate, Value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return Me.fLUUser
        End Get
        Set(ByVal Value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, the passed value is discarded and the current user is stored
            ' instead. For example, assigning another user from the UI still records whoever is
            ' logged in. Only while loading from storage is the persisted value kept.
            If Not Me.IsLoading Then SetPropertyValue("LUUser", Me.fLUUser, MyBase.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)) Else SetPropertyValue("LUUser", Me.fLUUser, Value)
        End Set
    End Property

    ''' <summary>
    ''' XPO links the two ends of an association by this name, so it must stay identical on the
    ''' invoice header side.
    ''' </summary>
    <Association("tblSalesInvoiceDocStatuses-tblSalesInvoiceH")> _
    Public Property tblSalesInvoiceH() As tblSalesInvoiceH
        Get
            Return fSalesInvoice
        End Get
        Set(ByVal value As tblSalesInvoiceH)
            ' The string must equal the property name so that change notifications and persistence
            ' track the right member.
            SetPropertyValue("tblSalesInvoiceH", fSalesInvoice, value)
        End Set
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The history is fetched once and cached in changeHistory. Later reads return the same
            ' collection instead of querying again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

End Class
