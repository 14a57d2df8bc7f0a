' Stores one status-change record for a revenue voucher through XPO. Each record links the voucher
' header through an association, the previous and new BSConfRevenuesVoucher state objects, the
' acting user and the transaction date. The creator stamps are set once when a new record is
' built, and the last-update stamps are refreshed on every save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions()> _
Public Class BSRevenuesVoucherDocStatus
    Inherits BaseObject
    Private _bSRevenuesVoucherH As BSRevenuesVoucherH
    Private _user As SecuritySystemUser
    Private _newStatus As BSConfRevenuesVoucher
    Private _prevStatus As BSConfRevenuesVoucher
    Private _lUUser As SecuritySystemUser
    Private _lUDate As DateTime
    Private _cRUser As SecuritySystemUser
    Private _cRDate As DateTime
    Private _dateTransaction As DateTime

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The base save logic runs first. The last-update stamps are then written to the fields
    ''' directly, so no change notification is raised.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' This runs only for new records. User and DateTransaction are not filled here, so the code
    ''' that creates the record must set them.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now

    End Sub

    ''' <summary>
    ''' Both status properties point to configuration state objects, so a record keeps the
    ''' transition from one state to the next.
    ''' </summary>
    Public Property PrevStatus() As BSConfRevenuesVoucher
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As BSConfRevenuesVoucher)
            SetPropertyValue("PrevStatus", _prevStatus, value)
        End Set
    End Property

    Public Property NewStatus() As BSConfRevenuesVoucher
        Get
            Return _newStatus
        End Get
        Set(ByVal value As BSConfRevenuesVoucher)
            SetPropertyValue("NewStatus", _newStatus, value)
        End Set
    End Property

    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("User", _user, value)
        End Set
    End Property
    ''' <summary>
    ''' Only the code that creates the record sets this value. It is not filled in automatically on
    ''' construction or save.
    ''' </summary>
    Public Property DateTransaction() As DateTime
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
            ' The assigned value is ignored and the current user is stored instead. While
            ' loading, the stored value is assigned as given.
            If IsLoading = False Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' This is the single-object end of the association. Setting it adds the record to the header's
    ''' BSRevenuesVoucherDocStatuses collection, and clearing it removes the record from that
    ''' collection.
    ''' </summary>
    <Association("BSRevenuesVoucherDocStatuses-BSRevenuesVoucherH")> _
    Public Property BSRevenuesVoucherH() As BSRevenuesVoucherH
        Get
            Return _bSRevenuesVoucherH
        End Get
        Set(ByVal value As BSRevenuesVoucherH)
            SetPropertyValue("BSRevenuesVoucherH", _bSRevenuesVoucherH, value)
        End Set
    End Property
End Class
