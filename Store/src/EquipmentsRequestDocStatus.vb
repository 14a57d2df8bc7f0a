' Stores one status change of an equipment request header: the previous and new
' EquipmentsRequestStatus, the user and the transaction date, along with creator and last-update
' audit stamps. AfterConstruction sets both stamps when a record is created, and OnSaving
' refreshes the last-update pair on every save. The association links each record to the header's
' collection of status changes.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
Public Class EquipmentsRequestDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Writes the last-update fields directly, so each save records the current security user and
    ''' time without raising property changes.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    ''' <summary>
    ''' Called only for new objects, so records loaded from the database keep their stored creator
    ''' stamps.
    ''' </summary>
    Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    Private _equipmentsRequestH As EquipmentsRequestH
    Private _user As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _newStatus As EquipmentsRequestStatus
    Private _prevStatus As EquipmentsRequestStatus
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _dateTransaction As Date
    ''' <summary>
    ''' Previous and new status of the change this record describes; both are references to
    ''' EquipmentsRequestStatus objects.
    ''' </summary>
    Public Property PrevStatus() As EquipmentsRequestStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As EquipmentsRequestStatus)
            SetPropertyValue(Of EquipmentsRequestStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property
    Public Property NewStatus() As EquipmentsRequestStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As EquipmentsRequestStatus)
            SetPropertyValue(Of EquipmentsRequestStatus)("NewStatus", _newStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' User is set by the caller and is separate from CRUser and LUUser, which the audit code
    ''' fills.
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
    ''' DateTransaction is also set by the caller, while CRDate and LUDate come from the clock in
    ''' the audit methods.
    ''' </summary>
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, Value)
        End Set
    End Property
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
            ' Outside loading, the value passed in is discarded and the current security user is
            ' stored instead; while loading from the database the stored value is kept, so reading
            ' a record does not overwrite who last changed it.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, _
                    Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Pairs this side with the header's collection of status records.
    ''' </summary>
    <Association("EquipmentsRequestDocStatuses-EquipmentsRequestH")> _
    Public Property EquipmentsRequestH() As EquipmentsRequestH
        Get
            Return _equipmentsRequestH
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue(Of EquipmentsRequestH)("EquipmentsRequestH", _equipmentsRequestH, value)
        End Set
    End Property

End Class
