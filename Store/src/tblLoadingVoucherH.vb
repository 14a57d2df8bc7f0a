Imports System
Imports System.ComponentModel
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' Header of a loading voucher. Its lines (tblLoadingVoucherD) take their serial numbers from
''' DMaxNumber, read FinancialOperationDate for the currency rate and keep LocalDrTotal and
''' LocalCrTotal up to date. A new voucher starts at the loading status whose SerialNo is 1.
''' </summary>
<DefaultClassOptions(), DefaultProperty("SerialNo")> _
Public Class tblLoadingVoucherH
    Inherits BaseObject

    Public Sub New(ByVal session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' A new voucher gets one more than the highest stored SerialNo, again at save time so that
    ''' vouchers saved since construction are counted. With none stored the constructed value stays.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            If Session.Evaluate(GetType(tblLoadingVoucherH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(tblLoadingVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' Last-update user and time are refreshed on every save.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = ServerTime.ServerDateTime
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number shown before the first save; for example a highest 41 gives 42.
        _serialNo = 1 + Session.Evaluate(GetType(tblLoadingVoucherH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _previousSerialNo = _serialNo
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = ServerTime.ServerDateTime
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = _cRDate
        ' The voucher is dated on the day it is made; its operation date is the end of that day,
        ' for example 2024-05-10 14:03 gives 2024-05-10 23:59:59.
        _loadingVoucherDate = _cRDate
        _financialOperationDate = New Date(_cRDate.Year, _cRDate.Month, _cRDate.Day, 23, 59, 59)
        _tblConfLoadingVoucherStatus = Session.FindObject(Of tblConfLoadingVoucherStatus)(New BinaryOperator("SerialNo", 1))
    End Sub

    ''' <summary>
    ''' A new operation date changes the archive rate of every line, so each line with a currency
    ''' takes its rate again and the totals are summed afresh.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "FinancialOperationDate"
                If IsLoading Then Exit Select
                For Each line As tblLoadingVoucherD In tblLoadingVoucherDs
                    If line.tblCurrency IsNot Nothing Then
                        line.OnCurrencyChanged()
                    End If
                Next
                If tblLoadingVoucherDs.Count > 0 Then
                    tblLoadingVoucherDs(0).UpdateLoadingHeader()
                End If
        End Select
    End Sub

    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _previousSerialNo As Long
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PreviousSerialNo() As Long
        Get
            Return _previousSerialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PreviousSerialNo", _previousSerialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Highest line serial number, kept in memory only; the lines raise it when they load and
    ''' take the next number from it when they are created.
    ''' </summary>
    Dim _dmaxSerial As Long = 0
    <NonPersistent(), VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Long
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Long)
            _dmaxSerial = value
        End Set
    End Property

    Dim _loadingVoucherDate As Date
    Public Property LoadingVoucherDate() As Date
        Get
            Return _loadingVoucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LoadingVoucherDate", _loadingVoucherDate, value)
        End Set
    End Property

    Dim _financialOperationDate As Date
    <ImmediatePostData()> _
    Public Property FinancialOperationDate() As Date
        Get
            Return _financialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("FinancialOperationDate", _financialOperationDate, value)
        End Set
    End Property

    Dim _goodsDeliveryNo As String
    Public Property GoodsDeliveryNo() As String
        Get
            Return _goodsDeliveryNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("GoodsDeliveryNo", _goodsDeliveryNo, value)
        End Set
    End Property

    Dim _goodsDeliveryDate As Date
    Public Property GoodsDeliveryDate() As Date
        Get
            Return _goodsDeliveryDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("GoodsDeliveryDate", _goodsDeliveryDate, value)
        End Set
    End Property

    Dim _localDrTotal As Double
    Public Property LocalDrTotal() As Double
        Get
            Return _localDrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalDrTotal", _localDrTotal, value)
        End Set
    End Property

    Dim _localCrTotal As Double
    Public Property LocalCrTotal() As Double
        Get
            Return _localCrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCrTotal", _localCrTotal, value)
        End Set
    End Property

    ''' <summary>
    ''' The day the voucher was entered, that is its creation stamp.
    ''' </summary>
    Public ReadOnly Property CreatingDate() As Date
        Get
            Return CRDate
        End Get
    End Property

    Dim _cRDate As Date
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' As on the lines, the current user is recorded whatever value is passed.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Dim _tblConfLoadingVoucherStatus As tblConfLoadingVoucherStatus
    <Association("tblLoadingVoucherHs-tblConfLoadingVoucherStatus")> _
    Public Property tblConfLoadingVoucherStatus() As tblConfLoadingVoucherStatus
        Get
            Return _tblConfLoadingVoucherStatus
        End Get
        Set(ByVal value As tblConfLoadingVoucherStatus)
            SetPropertyValue("tblConfLoadingVoucherStatus", _tblConfLoadingVoucherStatus, value)
        End Set
    End Property

    <Association("tblLoadingVoucherDs-tblLoadingVoucherH")> _
    Public ReadOnly Property tblLoadingVoucherDs() As XPCollection(Of tblLoadingVoucherD)
        Get
            Return GetCollection(Of tblLoadingVoucherD)("tblLoadingVoucherDs")
        End Get
    End Property
End Class
