' Records one change of a capitalization voucher header's status: the previous and new status, the
' acting user and the transaction date. Each record belongs to the header's
' assetsCapitalizationVoucherDocStatuses collection. Creation and last-update stamps come from the
' logged-on user and the current time. AfterConstruction fills both pairs once, and OnSaving
' refreshes the last-update pair on every save. The header filters these entries by the NewStatus
' native name to derive its audit, posting and creating dates and names.
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports Store
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Utils.Layout
Imports DevExpress.ExpressApp.Scheduler
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class assetsCapitalizationVoucherDocStatus
    Inherits BaseObject '// For other options see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument112701.

#Region "Codes"
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false:
        ' If Not IsLoading Then
        '   It is now OK to place your initialization code here.
        ' End If
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Runs on every save, whether the object is new or existing, so the last-update pair shows
        ' who saved last and when. The fields are written directly, which bypasses
        ' SetPropertyValue, the LUUser setter's logic and any change notification.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for newly created objects, not for objects loaded from
        ' storage, so the creation pair is set once and later saves leave it unchanged.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

        ' The last-update pair starts out equal to the creation pair, so a new record already has
        ' an update stamp before its first save.
        _LUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _LUDate = Date.Now

    End Sub
#End Region

#Region "Fields"

    Private _assetsCapitalizationVoucherH As assetsCapitalizationVoucherH
    Private _user As SecuritySystemUser
    Private _newStatus As assetsCapitalizationVoucherStatus
    Private _prevStatus As assetsCapitalizationVoucherStatus
    Private _lUUser As SecuritySystemUser
    Private _lUDate As System.DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As System.DateTime
    Private _dateTransaction As Date
#End Region

#Region "Poroperties"

    Public Property PrevStatus() As assetsCapitalizationVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal Value As assetsCapitalizationVoucherStatus)
            SetPropertyValue(Of assetsCapitalizationVoucherStatus)("PrevStatus", _prevStatus, Value)
        End Set
    End Property
    ''' <summary>
    ''' The header's AuditDate, PostingDate and CreatingDate select entries by the StatusNativeName
    ''' of this status.
    ''' </summary>
    Public Property NewStatus() As assetsCapitalizationVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal Value As assetsCapitalizationVoucherStatus)
            SetPropertyValue(Of assetsCapitalizationVoucherStatus)("NewStatus", _newStatus, Value)
        End Set
    End Property

    ''' <summary>
    ''' The user who made the change, unlike CRUser and LUUser, which record who stored the row. The
    ''' header reads its UserName to get the auditor, poster and creator names. This class does not
    ''' fill it.
    ''' </summary>
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, Value)
        End Set
    End Property
    ''' <summary>
    ''' The date the header reports as its audit, posting or creating date, depending on NewStatus.
    ''' This class does not fill it.
    ''' </summary>
    Public Property DateTransaction As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Public Property CRDate() As System.DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue(Of System.DateTime)("CRDate", _cRDate, value)
        End Set
    End Property

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As System.DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As System.DateTime)
            SetPropertyValue(Of System.DateTime)("LUDate", _lUDate, value)
        End Set
    End Property
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)

            ' Outside loading, the current user is stored instead of the incoming value;
            ' while loading, the incoming stored value is assigned.
            If Not IsLoading Then
                 SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))

            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Other end of the header's assetsCapitalizationVoucherDocStatuses collection, which the
    ''' header filters by status name.
    ''' </summary>
    <Association("assetsCapitalizationVoucherDocStatuses-assetsCapitalizationVoucherH")>
    Public Property assetsCapitalizationVoucherH() As assetsCapitalizationVoucherH
        Get
            Return _assetsCapitalizationVoucherH
        End Get
        Set(ByVal value As assetsCapitalizationVoucherH)
            SetPropertyValue(Of assetsCapitalizationVoucherH)("assetsCapitalizationVoucherH", _assetsCapitalizationVoucherH, value)
        End Set
    End Property
#End Region

End Class
