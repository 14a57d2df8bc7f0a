' Defines the persistent XPO entry that records one status change of an obligation voucher, tied
' to the voucher through the tblObligationsH association. A new entry gets its creator stamp in
' AfterConstruction. Its last-update stamp is first filled by OnSaving and refreshed on every
' later save, so until the first save LUUser stays Nothing and LUDate stays DateTime.MinValue
' unless they are assigned. Previous and new status, User and DateTransaction are not set here and
' must come from the caller.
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
''' Records one status change of an obligation voucher: previous and new status, the acting user
''' and the transaction date, plus creator and last-updater stamps. The voucher's date getters
''' (CreatingDate, AuditDate, PostingDate) read DateTransaction and User back from these rows.
''' </summary>
<DevExpress.Persistent.Base.DefaultClassOptionsAttribute>
Public Class tblObligationDocStatus
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    ''' <summary>
    ''' XPO uses this constructor for loaded rows as well as new ones, so it holds no initialization
    ''' and the stamps are set in AfterConstruction and OnSaving.
    ''' </summary>
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Private _user As SecuritySystemUser
    Private _newStatus As tblConfObligationStatus
    Private _prevStatus As tblConfObligationStatus
    Private _tblObligationsH As tblObligationsH
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _dateTransaction As DateTime
    ''' <summary>
    ''' This runs before each write and replaces the last-update user and time with the current
    ''' logged-on user and local time. The fields are set directly, so the LUUser setter and change
    ''' notification are skipped.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _lUDate = DateTime.Now
    End Sub 'OnSaving
    ''' <summary>
    ''' This runs only for entries created in code or the UI, never for rows loaded from the
    ''' database, so CRUser and CRDate keep the values from first creation.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)

        _cRDate = DateTime.Now
    End Sub 'AfterConstruction
    Public Property PrevStatus As tblConfObligationStatus
        Get
            Return _prevStatus
        End Get
        Set(value As tblConfObligationStatus)
            SetPropertyValue(Of tblConfObligationStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus As tblConfObligationStatus
        Get
            Return _newStatus
        End Get
        Set(value As tblConfObligationStatus)
            SetPropertyValue(Of tblConfObligationStatus)("NewStatus", _newStatus, value)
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
    ''' <summary>
    ''' No code in this class fills this value, so an entry saved without an assignment keeps
    ''' DateTime.MinValue.
    ''' </summary>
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
            ' When not loading, the assigned value is discarded and the current logged-on user is
            ' stored. During loading the database value is kept, so reading a row does not
            ' overwrite its saved updater.
            If Not IsLoading Then SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)) Else SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must match the one on the collection side in tblObligationsH, or
    ''' XPO cannot pair the two ends.
    ''' </summary>
    <Association("tblObligationDocStatuses-tblObligationsH")>
    Public Property tblObligationsH As tblObligationsH
        Get
            Return _tblObligationsH
        End Get
        Set(value As tblObligationsH)
            SetPropertyValue(Of tblObligationsH)("tblObligationsH", _tblObligationsH, value)
        End Set
    End Property
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The audit collection is queried once on first read and then reused for this
            ' instance.
            If changeHistory Is Nothing Then changeHistory = DevExpress.Persistent.BaseImpl.AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            Return changeHistory
        End Get
    End Property
End Class
