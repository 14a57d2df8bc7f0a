' Records one status transition of a BSJournalVocuherDocH: the previous and new
' BSConfJournalVocuherDoc status, the user and the transaction date, plus creation and last-update
' stamps. AfterConstruction stamps the creator once when a new object is built. OnSaving refreshes
' the last-update user and time on each save. The Association attribute pairs this class with the
' header's BSJournalVocuherDocDocStatuses collection. The header filters that collection by
' NewStatus to report its audit, posting and creation dates and user names.
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

<DefaultClassOptions()> _
Public Class BSJournalVocuherDocDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Stamps are written into the backing fields rather than through the LUUser and LUDate
    ''' setters, so no change notification is raised while saving. The user is looked up in this
    ''' object's own session by the current security user id.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now

        _LUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _LUDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' XPO calls this only for newly created objects, not when loading, so the creator and creation
    ''' time are fixed once and the stored CRUser and CRDate of loaded rows are left alone.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _CRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _CRDate = Date.Now

    End Sub

    Private _BSJournalVocuherDocH As BSJournalVocuherDocH
    ''' <summary>
    ''' Filled only through the User property. Unlike the CRUser and LUUser stamps, nothing in this
    ''' class assigns it.
    ''' </summary>
    Private _User As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _NewStatus As BSConfJournalVocuherDoc
    Private _PrevStatus As BSConfJournalVocuherDoc
    Private _LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _LUDate As Date
    Private _CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _CRDate As Date
    Private _DateTransaction As Date

    Public Property PrevStatus() As BSConfJournalVocuherDoc
        Get
            Return _PrevStatus
        End Get
        Set(ByVal value As BSConfJournalVocuherDoc)
            SetPropertyValue("PrevStatus", _PrevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As BSConfJournalVocuherDoc
        Get
            Return _NewStatus
        End Get
        Set(ByVal value As BSConfJournalVocuherDoc)
            SetPropertyValue("NewStatus", _NewStatus, value)
        End Set
    End Property

    Public Property User() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _User
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("User", _User, value)
        End Set
    End Property
    ''' <summary>
    ''' Date of the transition, read by the header's AuditDate, PostingDate and CreatingDate.
    ''' Nothing here sets it, so it stays at the default Date until assigned.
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
    ''' Must keep the same association name as the header's BSJournalVocuherDocDocStatuses
    ''' collection. Assigning a header here adds this row to that collection.
    ''' </summary>
    <Association("BSJournalVocuherDocDocStatuses-BSJournalVocuherDocH")> _
    Public Property BSJournalVocuherDocH() As BSJournalVocuherDocH
        Get
            Return _BSJournalVocuherDocH
        End Get
        Set(ByVal value As BSJournalVocuherDocH)
            SetPropertyValue("BSJournalVocuherDocH", _BSJournalVocuherDocH, value)

        End Set
    End Property

End Class
