' Records one status change of an asset transfer voucher header: the previous and new status, a
' user and transaction date, and creation and last-update audit fields. AfterConstruction stamps
' both the creation pair and the last-update pair for new objects. OnSaving refreshes the
' last-update pair on every save, resolving the user by SecuritySystem.CurrentUserId within the
' object's own session.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering

<DefaultClassOptions()> _
Public Class assetsTransferVoucherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

#Region "Custom"

    ''' <summary>
    ''' The backing fields are written directly, so no change notification fires and the LUUser
    ''' setter's own logic is bypassed.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Loading the user through this Session keeps the reference in the same session as the
        ' status row that points to it.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' XPO calls AfterConstruction only for newly created objects, not for rows loaded from the
    ''' database, so creation info is set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

#End Region

#Region "Header"
    ''' <summary>
    ''' One side of the header's status collection, paired by this association name.
    ''' </summary>
    <Association("assetsTransferVoucherDocStatuses-assetsTransferVoucherH")>
    Public Property assetsTransferVoucherH As assetsTransferVoucherH
        Get
            Return _assetsTransferVoucherH
        End Get
        Set(value As assetsTransferVoucherH)
            SetPropertyValue("assetsTransferVoucherH", _assetsTransferVoucherH, value)
        End Set
    End Property
    Private _assetsTransferVoucherH As assetsTransferVoucherH
#End Region

#Region "Details"
    Public Property PrevStatus As assetsTransferVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(value As assetsTransferVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Private _prevStatus As assetsTransferVoucherStatus
    Public Property NewStatus As assetsTransferVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(value As assetsTransferVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property
    Private _newStatus As assetsTransferVoucherStatus
    ''' <summary>
    ''' Nothing in this class sets User or DateTransaction, unlike the audit fields below.
    ''' </summary>
    Public Property User As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property DateTransaction As Date
        Get
            Return _dateTransaction
        End Get
        Set(value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _dateTransaction As Date
#End Region

#Region "Creation and Last Update Info"
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRDate As DateTime

    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUDate As DateTime

    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' While loading, the stored value is kept as read. Any later assignment ignores the
            ' value passed in and records the currently logged-in user instead.
            If IsLoading Then _lUUser = value : Return
            SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

#End Region

End Class
