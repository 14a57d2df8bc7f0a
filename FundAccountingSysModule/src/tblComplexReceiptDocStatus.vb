' Persists one status-change entry of a complex receipt voucher as an XPO object, linked to its
' voucher through the tblComplexReceiptH association. The object fills its own creation and
' last-update stamps: AfterConstruction stamps a new object with the current user and local time,
' and OnSaving refreshes the last-update pair before each write. Nothing here sets the previous or
' new status, User or DateTransaction, so the caller must assign them. The audit trail is fetched
' on first access and then kept by the instance.
Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Linq

''' <summary>
''' This is one entry in a complex receipt voucher's status history. It records the previous and
''' new status, the user and the transaction date, plus who created and last updated the entry.
''' </summary>
<DefaultClassOptions> _
Public Class tblComplexReceiptDocStatus
    Inherits BaseObject
    ''' <summary>
    ''' XPO calls this constructor both for new entries and for rows loaded from the database, so
    ''' the stamping is done in AfterConstruction rather than here.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)

    End Sub

    Private _tblComplexReceiptH As tblComplexReceiptH
    Private _user As SecuritySystemUser

    Private _newStatus As tblConfComplexReceiptStatus
    Private _prevStatus As tblConfComplexReceiptStatus
    Private _lUUser As SecuritySystemUser

    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime

    ''' <summary>
    ''' This stays at DateTime.MinValue until a caller assigns DateTransaction, because no code in
    ''' this class sets it.
    ''' </summary>
    Dim _dateTransaction As DateTime

    ''' <summary>
    ''' XPO calls this before each save, so LUUser and LUDate describe the latest write. The fields
    ''' are assigned directly, which bypasses the LUUser setter and SetPropertyValue's change
    ''' notification.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' XPO calls this only for newly created entries, not loaded ones, so the creator stamps are
    ''' written once. The last-update pair is set here as well, so an entry that has not been saved
    ''' already shows values.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
   

    Property PrevStatus As tblConfComplexReceiptStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfComplexReceiptStatus)
            SetPropertyValue(Of tblConfComplexReceiptStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property


    Property NewStatus As tblConfComplexReceiptStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfComplexReceiptStatus)
            SetPropertyValue(Of tblConfComplexReceiptStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    Property User As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    Property DateTransaction As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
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
            If Not IsLoading Then
                ' When the object is not loading, the incoming value is ignored and the current
                ' logged-on user is stored instead, so any assignment from code or the UI records
                ' whoever is working now.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                ' While XPO loads the row, the user read from the database is kept unchanged.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is fetched on first access and reused for the rest of this
            ' instance's life.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' Pairs with tblComplexReceiptH.tblComplexReceiptDocStatuses under the same association
    ''' name. The voucher's date getters filter on this property by name.
    ''' </summary>
    <Association("tblComplexReceiptDocStatuses-tblComplexReceiptH")> _
    Public Property tblComplexReceiptH As tblComplexReceiptH
        Get
            Return _tblComplexReceiptH
        End Get
        Set(value As tblComplexReceiptH)
            SetPropertyValue(Of tblComplexReceiptH)("tblComplexReceiptH", _tblComplexReceiptH, value)
        End Set
    End Property

End Class
