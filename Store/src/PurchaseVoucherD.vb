Imports System

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

''' <summary>
''' A single line of a purchase voucher: an item, its quantity and price, the supplier chosen for
''' it and the budget decision taken on it. Its SerialNo is numbered from the header's DMaxNumber
''' counter. A cancelled line is left out of the header's TotalAmount.
''' </summary>
<DefaultClassOptions()> _
Public Class PurchaseVoucherD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Before the voucher is transmitted, every line needs a decision other than Waiting.
    ''' </summary>
    Public Enum BudgetDecistionTypes
        Waiting
        Accepted
        Rejected
    End Enum

    ''' <summary>
    ''' SerialNo 0 marks an unnumbered line. It takes the header counter plus one and writes the
    ''' result back, for example 7 gives 8.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso PurchaseVoucherH IsNot Nothing Then
            _serialNo = PurchaseVoucherH.DMaxNumber
            _serialNo += 1
            PurchaseVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' Each loaded line raises the header counter to at least its own number. A line with no
    ''' header leaves the counter unchanged.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If PurchaseVoucherH.DMaxNumber < _serialNo Then
                PurchaseVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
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

    Dim _cRDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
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
    Dim _lUDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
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
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Dim _PurchaseVoucherH As PurchaseVoucherH
    <Association("PurchaseVoucherDs-PurchaseVoucherH"), _
     VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property PurchaseVoucherH() As PurchaseVoucherH
        Get
            Return _PurchaseVoucherH
        End Get
        Set(ByVal value As PurchaseVoucherH)
            SetPropertyValue("PurchaseVoucherH", _PurchaseVoucherH, value)
        End Set
    End Property
    Dim _item As ItemH
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property
    Dim _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Dim _UnitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, value)
        End Set
    End Property
    ''' <summary>
    ''' Worked out on each read and not stored, for example 4 at 2.5 gives 10.
    ''' </summary>
    Public ReadOnly Property TotalPrice() As Double
        Get
            Return UnitPrice * Quantity
        End Get
    End Property
    Dim _Supplier As tblSupplier
    Public Property Supplier() As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("Supplier", _Supplier, value)
        End Set
    End Property
    Dim _BudgetDecistion As BudgetDecistionTypes
    Public Property BudgetDecistion() As BudgetDecistionTypes
        Get
            Return _BudgetDecistion
        End Get
        Set(ByVal value As BudgetDecistionTypes)
            SetPropertyValue("BudgetDecistion", _BudgetDecistion, value)
        End Set
    End Property
    Dim _Cancel As Boolean
    Public Property Cancel() As Boolean
        Get
            Return _Cancel
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cancel", _Cancel, value)
        End Set
    End Property
End Class
