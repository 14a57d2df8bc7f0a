' Records one status transition of a shipped voucher: the previous and new status, the acting user
' and the transaction date, linked to its ShippedVoucherH header through an association.
' AfterConstruction fills the creator and last-update stamps, and OnSaving refreshes the
' last-update stamps. User and DateTransaction are never filled by this class, so they keep their
' defaults unless assigned. Unlike the other status classes in the store, no serial number is kept
' here.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions()> _
Public Class ShippedVoucherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Refreshes only the last-update stamps, on each save of a new or modified entry. The creator
    ''' stamps stay as AfterConstruction set them.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Runs only for newly created entries, so CRUser and CRDate keep their creation values through
    ''' later saves. The fields are set directly, so no change notifications are raised.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' PrevStatus and NewStatus are plain references with no association, so the status objects do
    ''' not list the entries that point at them.
    ''' </summary>
    Private _prevStatus As ShippedVoucherStatus
    Public Property PrevStatus() As ShippedVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As ShippedVoucherStatus)
            SetPropertyValue(Of ShippedVoucherStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Private _newStatus As ShippedVoucherStatus
    Public Property NewStatus() As ShippedVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As ShippedVoucherStatus)
            SetPropertyValue(Of ShippedVoucherStatus)("NewStatus", _newStatus, value)
        End Set
    End Property
    Private _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property
    ''' <summary>
    ''' Set only by callers, since neither AfterConstruction nor OnSaving touches it; if never
    ''' assigned, it stays at the default Date value.
    ''' </summary>
    Private _dateTransaction As Date
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading the assigned value is ignored and the current user is stored;
            ' while loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' XPO keeps both ends of a named association in step, so assigning this reference also adds
    ''' the entry to the header's collection for this association. The header must declare the same
    ''' association name.
    ''' </summary>
    Private _shippedVoucherH As ShippedVoucherH
    <Association("ShippedVoucherDocStatuses-ShippedVoucherH")> Public Property ShippedVoucherH() As ShippedVoucherH
        Get
            Return _shippedVoucherH
        End Get
        Set(ByVal value As ShippedVoucherH)
            SetPropertyValue(Of ShippedVoucherH)("ShippedVoucherH", _shippedVoucherH, value)
        End Set
    End Property

End Class
