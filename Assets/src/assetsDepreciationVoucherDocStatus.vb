' Records one status transition of a depreciation voucher header: the previous and new status, the
' acting user and the transaction date. The record is linked to the header's
' assetsDepreciationVoucherDocStatuses collection. Creation and last-update stamps are filled in
' automatically. AfterConstruction sets both pairs when a record is created, and OnSaving
' refreshes the last-update pair on every save. The header's date properties filter these rows by
' the new status's native name.
Option Strict On
Option Explicit On

Imports DevExpress
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class assetsDepreciationVoucherDocStatus
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it in the OnLoaded method.
    End Sub
    ''' <summary>
    ''' The fields are written directly, bypassing SetPropertyValue, so no change notification is
    ''' raised. The values are still written because the object is already being saved.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' GetObjectByKey fetches the current user within this object's own session, which XPO
        ' requires for any object assigned to a reference property.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' AfterConstruction runs only for newly created objects, not for ones loaded from storage, so
    ''' the creation stamps are set just once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Dim _assetsDepreciationVoucherH As assetsDepreciationVoucherH
    <Association("assetsDepreciationVoucherDocStatuses-assetsDepreciationVoucherH")> _
    Public Property assetsDepreciationVoucherH() As assetsDepreciationVoucherH
        Get
            Return _assetsDepreciationVoucherH
        End Get
        Set(ByVal value As assetsDepreciationVoucherH)
            SetPropertyValue("assetsDepreciationVoucherH", _assetsDepreciationVoucherH, value)
        End Set
    End Property

    Dim _prevStatus As assetsDepreciationVoucherStatus
    Public Property PrevStatus() As assetsDepreciationVoucherStatus
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As assetsDepreciationVoucherStatus)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Dim _newStatus As assetsDepreciationVoucherStatus
    Public Property NewStatus() As assetsDepreciationVoucherStatus
        Get
            Return _newStatus
        End Get
        Set(ByVal value As assetsDepreciationVoucherStatus)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    Dim _user As SecuritySystemUser
    ''' <summary>
    ''' User and DateTransaction are not filled automatically. Whoever creates the record must set
    ''' them, and the header reads both to report who moved the voucher into a status and when.
    ''' </summary>
    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property

    Dim _dateTransaction As Date
    Public Property DateTransaction() As Date
        Get
            Return _dateTransaction
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateTransaction", _dateTransaction, value)
        End Set
    End Property

    Dim _cRDate As Date
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside of loading, the supplied value is ignored and the current user is stored
            ' instead. For example, assigning some other user at runtime still records the
            ' signed-in user, while loading keeps the stored value.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

End Class
