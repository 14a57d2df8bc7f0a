' Records one status transition of a custody voucher header: the previous and new status, the
' acting user and the transaction date. It also keeps creation and last-update audit fields. A new
' record stamps both its creator and its last updater with the current security user and the
' current time. Every save refreshes the last-update pair. The header's CreatingDate, AuditDate
' and PostingDate getters read these rows, filter them by the native name of NewStatus, and take
' DateTransaction and User from the first match.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.PivotGrid
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class assetsCustodyVoucherDocStatus
    Inherits BaseObject

    Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Written straight into the fields just before the row is persisted, so the stored row
        ' carries the saving user and time even when LUUser and LUDate were never assigned through
        ' their setters.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    Private _assetsCustodyVoucherH As assetsCustodyVoucherH
    Private _user As SecuritySystemUser
    Private _newStatus As assetsCustodyVoucherStatus
    Private _prevStatus As assetsCustodyVoucherStatus
    Private _dateTransaction As Date
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime


    Public Property PrevStatus() As assetsCustodyVoucherStatus
        Get
            Return Me._prevStatus
        End Get
        Set(ByVal Value As assetsCustodyVoucherStatus)


            SetPropertyValue(Of assetsCustodyVoucherStatus)("PrevStatus", _prevStatus, Value)
        End Set

    End Property
    Public Property NewStatus() As assetsCustodyVoucherStatus
        Get
            Return Me._newStatus
        End Get
        Set(ByVal Value As assetsCustodyVoucherStatus)

            SetPropertyValue(Of assetsCustodyVoucherStatus)("NewStatus", _newStatus, Value)
        End Set

    End Property
    Public Property User() As SecuritySystemUser
        Get
            Return Me._user
        End Get
        Set(ByVal Value As SecuritySystemUser)

            ' The header reads this user's UserName as the creator, auditor or poster of the
            ' voucher.
            SetPropertyValue(Of SecuritySystemUser)("User", _user, Value)
        End Set

    End Property
    Public Property DateTransaction() As Date
        Get
            Return Me._dateTransaction
        End Get
        Set(ByVal Value As Date)

            ' This date, rather than CRDate, is the value the header reports as the creation,
            ' audit or posting date.
            SetPropertyValue("DateTransaction", _dateTransaction, Value)
        End Set

    End Property

    Public Property CRDate() As DateTime
        Get
            Return Me._cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("CRDate", Me._cRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return Me._cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", Me._cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return Me._lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue(Of DateTime)("LUDate", Me._lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return Me._lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current user is stored instead.
            If Not Me.IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", Me._lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))

            Else
                ' While a row is being read, the stored value is accepted as it is, so loading
                ' keeps the original last updater.
                SetPropertyValue(Of SecuritySystemUser)("LUUser", Me._lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pairs with the header's assetsCustodyVoucherDocStatuses collection. Setting this reference
    ''' adds the row to that header's history.
    ''' </summary>
    <Association("assetsCustodyVoucherDocStatuses-assetsCustodyVoucherH")> _
        Public Property assetsCustodyVoucherH() As assetsCustodyVoucherH
        Get
            Return Me._assetsCustodyVoucherH
        End Get
        Set(ByVal value As assetsCustodyVoucherH)
            SetPropertyValue(Of assetsCustodyVoucherH)("assetsCustodyVoucherH", Me._assetsCustodyVoucherH, value)

        End Set
    End Property

End Class
