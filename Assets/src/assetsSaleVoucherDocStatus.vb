' Records one status change of an asset sale voucher, holding the previous and new status, the
' user and the transaction date, together with creation and last-update stamps. AfterConstruction
' sets both the creator and the last updater to the current user and time, and OnSaving refreshes
' the last-update pair on every save. Entries belong to the header's assetsSaleVoucherDocStatuses
' collection. The header filters that collection by new status to report audit, posting and
' creation dates and users.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module.Controllers
Imports DevExpress.Persistent.BaseImpl.VariantValueCriteriaEvaluator
Imports FundAccountingSys.Module.Common
Imports FundAccountingSys.Module.Query.Q_Fund
Imports FundAccountingSys.Module.VB

''' <summary>
''' This class does not fill User or DateTransaction itself, yet the header's date properties read
''' both from the first entry that matches a status.
''' </summary>
<DefaultClassOptions()> _
Public Class assetsSaleVoucherDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region "Session"
    ''' <summary>
    ''' Writing the fields directly bypasses the LUUser setter and SetPropertyValue, so no change
    ''' notification is raised for these stamps.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A new entry starts with the creator and the last updater both set to the current user,
        ' looked up by key in this session, and both times set to now.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The header matches NewStatus.StatusNativeName to find the audit, posting and creation
    ''' entries.
    ''' </summary>
    Public Property PrevStatus() As assetsSaleVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As assetsSaleVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Private _prevStatus As assetsSaleVoucherStatus

    Public Property NewStatus() As assetsSaleVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As assetsSaleVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property
    Private _newStatus As assetsSaleVoucherStatus

    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    Private _user As SecuritySystemUser

    ''' <summary>
    ''' Read by the header as the audit, posting or creation date of the first matching entry.
    ''' </summary>
    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property
    Private _dateTransaction As Date

    Public Property CRDate() As System.DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Private _cRDate As System.DateTime

    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, Value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser

    Public Property LUDate() As System.DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As System.DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Private _lUDate As System.DateTime

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal Value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current user is stored
            ' instead. While loading, the stored value is kept as given.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, Value)
            End If
        End Set
    End Property
    Private _lUUser As SecuritySystemUser

    ''' <summary>
    ''' The other end is the header's assetsSaleVoucherDocStatuses collection.
    ''' </summary>
    <Association("assetsSaleVoucherDocStatuses-assetsSaleVoucherH")>
    Public Property assetsSaleVoucherH() As assetsSaleVoucherH
        Get
            Return _assetsSaleVoucherH
        End Get
        Set(ByVal value As assetsSaleVoucherH)
            SetPropertyValue("assetsSaleVoucherH", _assetsSaleVoucherH, value)
        End Set
    End Property
    Private _assetsSaleVoucherH As assetsSaleVoucherH
#End Region

End Class
