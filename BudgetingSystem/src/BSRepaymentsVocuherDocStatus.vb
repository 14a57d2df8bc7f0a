' Records one status transition of a BSRepaymentsVocuherH: the previous and new
' BSConfRepaymentsVocuher, the user and the transaction date, plus creation and last-update
' stamps. AfterConstruction stamps the creator once for a new object. OnSaving refreshes the
' last-update user and time on each save. The association named on BSRepaymentsVocuherH links each
' row to one header, whose side of that association holds all its status rows.
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DefaultClassOptions()> _
Public Class BSRepaymentsVocuherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' Stamps go into the backing fields after the base OnSaving, so no change notification is
    ''' raised. The user comes from this object's session, looked up by the current security user
    ''' id.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now

        _LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' XPO calls this only when the object is first created, not when it is loaded, so CRUser and
    ''' CRDate are set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _CRDate = Date.Now

    End Sub
    Private _BSRepaymentsVocuherH As BSRepaymentsVocuherH
    ''' <summary>
    ''' Filled only through User. Unlike the stamps, nothing in this class assigns it.
    ''' </summary>
    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _newStatus As BSConfRepaymentsVocuher
    Private _prevStatus As BSConfRepaymentsVocuher
    Private _LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _LUDate As Date
    Private _CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _CRDate As Date
    Private _DateTransaction As Date

    Public Property PrevStatus() As BSConfRepaymentsVocuher
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As BSConfRepaymentsVocuher)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As BSConfRepaymentsVocuher
        Get
            Return _newStatus
        End Get
        Set(ByVal value As BSConfRepaymentsVocuher)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    ''' <summary>
    ''' Transaction date of the status change; it stays at the default Date unless assigned.
    ''' </summary>
    Public Property DateTransaction() As Date
        Get
            Return _DateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _DateTransaction, value)
        End Set
    End Property

    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _CRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _CRUser, value)
        End Set
    End Property
    Public Property LUDate() As Date
        Get
            Return _LUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _LUDate, value)
        End Set
    End Property

    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _LUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' The value passed in is not used. Outside loading, the current security user is
            ' stored; while loading, the stored value is kept.
            If (Not IsLoading) Then
                SetPropertyValue("LUUser", _LUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _LUUser, value)
            End If

        End Set
    End Property


    ''' <summary>
    ''' The name must match the header side of this association, or XPO cannot pair the two ends.
    ''' Assigning a header here adds this row to the header's collection.
    ''' </summary>
    <Association("BSRepaymentsVocuherDocStatuses-BSRepaymentsVocuherH")> _
    Public Property BSRepaymentsVocuherH() As BSRepaymentsVocuherH
        Get
            Return _BSRepaymentsVocuherH
        End Get
        Set(ByVal value As BSRepaymentsVocuherH)
            SetPropertyValue("BSRepaymentsVocuherH", _BSRepaymentsVocuherH, value)

        End Set
    End Property


End Class
