' Stores one row in the status history of a custody-return voucher header: the header it belongs
' to, the previous and new status, the acting user and the transaction date. Creation user and
' time are stamped once in AfterConstruction, and the last-update user and time are stamped again
' on every save. PrevStatus, NewStatus, User and DateTransaction are never filled in by this
' class, so the code that creates the row must set them. The header's AuditDate, PostingDate and
' CreatingDate getters search these rows by NewStatus native name and read DateTransaction and
' User from the first match.
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.ClientServer
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Xpo
Imports DevExpress.Data
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.BusinessObjects
Imports HR
Imports FundAccountingSys.Module
<DefaultClassOptions>
Public Class assetsReturnsCustodyVoucherDocStatus
    Inherits BaseObject ' Add IXafEntityObject, if you want to handle object events in a platform-agnostic way. 

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here (https://documentation.devexpress.com/eXpressAppFramework/CustomDocument112834.aspx).
    End Sub

    ''' <summary>
    ''' Back-reference for the one-to-many association whose collection side is the header's
    ''' assetsReturnsCustodyVoucherDocStatuses.
    ''' </summary>
    Private _assetsReturnsCustodyVoucherH As assetsReturnsCustodyVoucherH
    Private _user As SecuritySystemUser
    Private _newStatus As assetsReturnsCustodyVoucherStatus
    Private _prevStatus As assetsReturnsCustodyVoucherStatus
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _dateTransaction As DateTime
    ''' <summary>
    ''' The fields are assigned directly rather than through the LUUser and LUDate properties, so no
    ''' change notification is raised for them. The current user is looked up in this object's own
    ''' session so the reference belongs to the session being saved.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' At creation both the creation and last-update pairs get the same user and time; OnSaving
    ''' moves only the last-update pair forward later.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Me.Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' The header's date getters do not read PrevStatus; they filter on NewStatus alone.
    ''' </summary>
    Public Property PrevStatus As assetsReturnsCustodyVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As assetsReturnsCustodyVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus As assetsReturnsCustodyVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As assetsReturnsCustodyVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' The header's name properties read User.UserName, so a row with no User makes that lookup
    ''' throw, and the header swallows the exception.
    ''' </summary>
    Public Property User As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    Public Property DateTransaction As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Only values loaded from storage are kept as given. Any other assignment ignores the
            ' value and stores the current security user instead.
            If IsLoading Then
                SetPropertyValue("LUUser", _lUUser, value)
            Else
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))

            End If

        End Set


    End Property

    ''' <summary>
    ''' Setting this property adds the row to the header's status collection, because the
    ''' association name matches on both sides.
    ''' </summary>
    <Association("assetsReturnsCustodyVoucherDocStatuses-assetsReturnsCustodyVoucherH")> _
    Public Property assetsReturnsCustodyVoucherH() As assetsReturnsCustodyVoucherH
        Get
            Return _assetsReturnsCustodyVoucherH
        End Get
        Set(ByVal value As assetsReturnsCustodyVoucherH)
            SetPropertyValue("assetsReturnsCustodyVoucherH", _assetsReturnsCustodyVoucherH, value)
        End Set
    End Property

End Class
