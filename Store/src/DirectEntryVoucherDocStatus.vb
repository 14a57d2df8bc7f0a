' Records one status change of a DirectEntryVoucherH: the status before and after, the user it is
' credited to and the transaction date. Each record is linked back to its header by a named
' association. Every record also carries creator and last-updater stamps, taken from the current
' user when the object is constructed and refreshed on each save. The status, user and date fields
' are never set here and are left for the caller to fill.
Imports System

Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

Imports HR
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy

<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class DirectEntryVoucherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Runs on every save and writes the fields directly, so the substitution in the LUUser setter
    ''' is not involved, and LUDate ends as the time of the latest save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
    End Sub
    ''' <summary>
    ''' Called only for newly created records, so a loaded record keeps its stored creator; both
    ''' stamp pairs start with the same user.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now()
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
    End Sub


    Private _prevStatus As DirectEntryVoucherStatus
    Public Property PrevStatus() As DirectEntryVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal Value As DirectEntryVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, Value)
        End Set
    End Property
    Private _newStatus As DirectEntryVoucherStatus
    Public Property NewStatus() As DirectEntryVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal Value As DirectEntryVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, Value)
        End Set
    End Property

    Private _directEntryVoucherH As DirectEntryVoucherH
    ''' <summary>
    ''' XPO pairs this reference with the collection of the same association name on
    ''' DirectEntryVoucherH, so setting it places the record in that header's status history.
    ''' </summary>
    <Association("DirectEntryVoucherDocStatuses-DirectEntryVoucherH")> _
    Public Property DirectEntryVoucherH() As DirectEntryVoucherH
        Get
            Return _directEntryVoucherH
        End Get
        Set(ByVal value As DirectEntryVoucherH)
            SetPropertyValue("DirectEntryVoucherH", _directEntryVoucherH, value)
        End Set
    End Property


    ''' <summary>
    ''' Filled by the caller and kept apart from CRUser and CRDate, which this class stamps itself
    ''' at construction.
    ''' </summary>
    Private _user As Security.Strategy.SecuritySystemUser
    Public Property User() As Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal Value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _user, Value)
        End Set
    End Property

    Private _dateTransaction As DateTime
    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, Value)
        End Set
    End Property


    ''' <summary>
    ''' Unlike on the voucher lines, these audit properties carry no visibility attributes, so they
    ''' appear in views by default.
    ''' </summary>
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As Security.Strategy.SecuritySystemUser
    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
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

    Private _lUUser As Security.Strategy.SecuritySystemUser
    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            ' Outside loading, any passed value is ignored and the current user is stored;
            ' during loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
End Class
