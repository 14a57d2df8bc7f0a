' Persistent XPO record attached to one EntryVoucherH through the
' EntryVoucherDocStatuses-EntryVoucherH association. It holds a previous and a new
' EntryVoucherStatus, a user and a transaction date. None of these four is filled here, so whoever
' creates the record sets them. It stamps the current security user as creator and last-updater on
' construction, and refreshes the last-updater and time on each save.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
<DefaultClassOptions()> Public Class EntryVoucherDocStatus
    Inherits BaseObject

    Private _entryVoucherH As EntryVoucherH
    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _newStatus As EntryVoucherStatus
    Private _prevStatus As EntryVoucherStatus
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _dateTransaction As Date

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code not related to the Persistent object's initialization.
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Last-updater is written straight to the fields on every save, skipping the LUUser setter
        ' and its change notification.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Creation stamps are set once here; a record loaded from the database does not run
        ' AfterConstruction, so its stored values stay.
        Me._cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._cRDate = DateTime.Now
        Me._lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        Me._lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' PrevStatus and NewStatus are independent references, with no check in this class that they
    ''' differ.
    ''' </summary>
    Public Property PrevStatus() As EntryVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal Value As EntryVoucherStatus)
            SetPropertyValue(Of EntryVoucherStatus)("PrevStatus", _prevStatus, Value)
        End Set
    End Property
    Public Property NewStatus() As EntryVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal Value As EntryVoucherStatus)
            SetPropertyValue(Of EntryVoucherStatus)("NewStatus", _newStatus, Value)
        End Set
    End Property
    ''' <summary>
    ''' User is separate from CRUser: CRUser is set to the user who constructed the record, while
    ''' User holds whatever the caller assigns.
    ''' </summary>
    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("User", _user, value)
        End Set
    End Property
    ''' <summary>
    ''' DateTransaction has no default here; until assigned it holds Date's default value, unlike
    ''' CRDate, which is set at construction.
    ''' </summary>
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    ''' <summary>
    ''' CRDate and CRUser have public setters, so code can overwrite the creation stamps;
    ''' AfterConstruction only sets their starting values.
    ''' </summary>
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
            ' Whatever value is assigned, the stored user is always the current user.
            ' Assignments made while loading keep the stored value.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Setting it adds this record to the header's end of the EntryVoucherDocStatuses-EntryVoucherH
    ''' association.
    ''' </summary>
    <Association("EntryVoucherDocStatuses-EntryVoucherH")> Public Property EntryVoucherH() As EntryVoucherH
        Get
            Return _entryVoucherH
        End Get
        Set(ByVal value As EntryVoucherH)
            SetPropertyValue("EntryVoucherH", _entryVoucherH, value)
        End Set
    End Property

End Class
