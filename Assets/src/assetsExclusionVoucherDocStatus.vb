' Records one status change of an exclusion voucher header, linking the previous and new
' assetsExclusionVoucherStatus, a user and transaction date set by the caller, and audit stamps.
' AfterConstruction fills the creator and last-update user and time once for a new record.
' OnSaving refreshes the last-update pair on every save, and the LUUser setter itself substitutes
' the current user outside loading.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class assetsExclusionVoucherDocStatus
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Loading the user through this object's own session keeps the reference in the same
        ' session, which XPO requires for a persisted reference. Writing the fields directly
        ' raises no OnChanged, so the LUUser setter's logic is not involved here.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' XPO calls AfterConstruction only for newly created objects, so a record read back from
        ' the database keeps its stored creator and creation time.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    ''' <summary>
    ''' Both statuses are plain references; nothing here checks that they differ or that PrevStatus
    ''' matches the header's current status.
    ''' </summary>
    Private _prevStatus As assetsExclusionVoucherStatus
    Public Property PrevStatus() As assetsExclusionVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As assetsExclusionVoucherStatus)
            SetPropertyValue(Of assetsExclusionVoucherStatus)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Private _newStatus As assetsExclusionVoucherStatus
    Public Property NewStatus() As assetsExclusionVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As assetsExclusionVoucherStatus)
            SetPropertyValue(Of assetsExclusionVoucherStatus)("NewStatus", _newStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike CRUser and LUUser, User and DateTransaction are not stamped by this class and stay
    ''' empty unless the caller fills them.
    ''' </summary>
    Private _user As SecuritySystemUser
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    Private _dateTransaction As DateTime
    Public Property DateTransaction() As DateTime
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    ''' <summary>
    ''' CRDate and CRUser are writable like any property, so a caller can still overwrite the
    ''' construction stamps before saving.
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


    Private _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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

    Private _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' While loading, the stored value is kept. Outside loading, the assigned value is ignored
            ' and the setter always stores the current user.
            If Not Me.IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The header holds these records through the collection that carries the same association
    ''' name.
    ''' </summary>
    Private _assetsExclusionVoucherH As assetsExclusionVoucherH
    <Association("assetsExclusionVoucherDocStatuses-assetsExclusionVoucherH")> _
    Public Property assetsExclusionVoucherH() As assetsExclusionVoucherH
        Get
            Return _assetsExclusionVoucherH
        End Get
        Set(ByVal value As assetsExclusionVoucherH)
            SetPropertyValue(Of assetsExclusionVoucherH)("assetsExclusionVoucherH", _assetsExclusionVoucherH, value)
        End Set
    End Property

End Class
