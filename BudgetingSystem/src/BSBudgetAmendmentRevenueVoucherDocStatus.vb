' Records one status change of a budget amendment revenue voucher header: the previous and new
' status records, the acting user and the transaction date, plus creation and last-update stamps.
' Each row attaches to its header through the shared association name. The header's AuditDate,
' PostingDate and CreatingDate getters filter these rows on NewStatus.StatusNativeName and read
' DateTransaction and User back from them. Creation stamps are set once, in AfterConstruction, for
' a newly created object, and last-update stamps are rewritten on every save.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

<DefaultClassOptions> _
Public Class BSBudgetAmendmentRevenueVoucherDocStatus
    Inherits BaseObject
#Region "Properties"
    ''' <summary>
    ''' Parent header; XPO keeps this reference and the header's
    ''' BSBudgetAmendmentRevenueVoucherDocStatuses collection in step.
    ''' </summary>
    Dim _bSBudgetAmendmentRevenueVoucherH As BSBudgetAmendmentRevenueVoucherH
    Dim _user As SecuritySystemUser
    Dim _newStatus As BSConfBudgetAmendmentRevenueVoucher
    Dim _prevStatus As BSConfBudgetAmendmentRevenueVoucher
    Dim _lUUser As SecuritySystemUser
    Dim _lUDate As DateTime
    Dim _cRUser As SecuritySystemUser
    Dim _cRDate As DateTime
    Dim _dateTransaction As DateTime

#End Region

    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Protected Overrides Sub OnSaving()

        MyBase.OnSaving()

        ' The stamps go straight to the backing fields, so no change notification is raised for
        ' them and the LUUser setter, which ignores its argument, is not involved.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

    End Sub

    Public Overrides Sub AfterConstruction()

        MyBase.AfterConstruction()

        ' AfterConstruction runs for objects created in code, not when XPO loads a stored row, so
        ' loaded rows keep their stored creation stamps.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now

    End Sub

#Region "Properties"
    Public Property PrevStatus() As BSConfBudgetAmendmentRevenueVoucher
        Get
            Return _prevStatus
        End Get
        Set(ByVal value As BSConfBudgetAmendmentRevenueVoucher)
            SetPropertyValue(Of BSConfBudgetAmendmentRevenueVoucher)("PrevStatus", _prevStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' The header's date getters match on this status's StatusNativeName, so a row with no
    ''' NewStatus is never picked up by them.
    ''' </summary>
    Public Property NewStatus() As BSConfBudgetAmendmentRevenueVoucher
        Get
            Return _newStatus
        End Get
        Set(ByVal value As BSConfBudgetAmendmentRevenueVoucher)
            SetPropertyValue(Of BSConfBudgetAmendmentRevenueVoucher)("NewStatus", _newStatus, value)
        End Set
    End Property

    Public Property User() As SecuritySystemUser
        Get
            Return _user
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("User", _user, value)
        End Set
    End Property

    ''' <summary>
    ''' The header returns this value as its audit, posting or creating date for the matching row.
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
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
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
            ' Loading keeps the stored reference. Any other assignment stores the session's copy
            ' of the current security user, whatever value was passed.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
        End Set
    End Property

    <Association("BSBudgetAmendmentRevenueVoucherDocStatuses-BSBudgetAmendmentRevenueVoucherH")> _
    Public Property BSBudgetAmendmentRevenueVoucherH() As BSBudgetAmendmentRevenueVoucherH
        Get
            Return _bSBudgetAmendmentRevenueVoucherH
        End Get
        Set(ByVal value As BSBudgetAmendmentRevenueVoucherH)
            SetPropertyValue(Of BSBudgetAmendmentRevenueVoucherH)("BSBudgetAmendmentRevenueVoucherH", _bSBudgetAmendmentRevenueVoucherH, value)
        End Set
    End Property
#End Region

End Class
