' Defines one line of a direct entry voucher, tied to its DirectEntryVoucherH header, with item,
' quantity, amount, prices and hidden audit fields. Line numbers come from a counter kept on the
' header. Each loaded line raises the header's DMaxNumber to its own SerialNo, and a line still
' numbered zero takes the next value when editing begins, so new lines follow the highest loaded
' one. Changing Amount or Quantity recomputes UnitPrice from the header currency's rate. The item
' lookup is narrowed to items that have ItemD rows in the header's store room.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel

Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

Imports HR
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
<DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class DirectEntryVoucherD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' UnitPrice is Amount multiplied by the header currency's StoreCurrencyRate; Quantity is not
    ''' part of it but also triggers the update. Example: Amount 10 at rate 3.5 gives UnitPrice 35,
    ''' and without a currency the price is 0. This is skipped while loading so stored prices are
    ''' kept. The header must already be set, since its Currency is read.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "Amount", "Quantity"
                If IsLoading Then Return
                If Not IsNothing(DirectEntryVoucherH.Currency) Then
                    UnitPrice = Amount * DirectEntryVoucherH.Currency.StoreCurrencyRate
                else
                    UnitPrice=0
                End If
        End Select
    End Sub

    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso DirectEntryVoucherH IsNot Nothing Then
            _serialNo = DirectEntryVoucherH.DMaxNumber
            _serialNo += 1
            DirectEntryVoucherH.DMaxNumber = _serialNo
        End If
    End Sub
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If DirectEntryVoucherH.DMaxNumber < _serialNo Then
                DirectEntryVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the fields directly, bypassing the LUUser setter, on every save.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now()
        _lUUser = Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now()
    End Sub


    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property


    Private _cRDate As DateTime
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    Private _cRUser As Security.Strategy.SecuritySystemUser
    <VisibleInListView(False)> _
     <VisibleInDetailView(False)> _
     <VisibleInLookupListView(False)> _
    Public Property CRUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    Private _lUDate As DateTime
    <VisibleInListView(False)> _
     <VisibleInDetailView(False)> _
     <VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As Security.Strategy.SecuritySystemUser
    <VisibleInListView(False)> _
     <VisibleInDetailView(False)> _
     <VisibleInLookupListView(False)> _
    Public Property LUUser() As Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As Security.Strategy.SecuritySystemUser)
            ' Outside loading, any passed value is ignored and the current user is stored;
            ' during loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _DirectEntryVoucherH As DirectEntryVoucherH
    ''' <summary>
    ''' The association name ties this reference to its collection end on DirectEntryVoucherH;
    ''' numbering, price and lookup logic all reach the header through it.
    ''' </summary>
    <Association("DirectEntryVoucherDs-DirectEntryVoucherH")> _
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property DirectEntryVoucherH() As DirectEntryVoucherH
        Get
            Return _DirectEntryVoucherH
        End Get
        Set(ByVal value As DirectEntryVoucherH)
            SetPropertyValue("DirectEntryVoucherH", _DirectEntryVoucherH, value)
        End Set
    End Property


    Private _item As ItemH
    ''' <summary>
    ''' The Item lookup draws its choices from AvailableItems.
    ''' </summary>
    <DevExpress.Persistent.Base.DataSourceProperty("AvailableItems")> _
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property
    Private _AvailableItems As XPCollection(Of ItemH)
    <Browsable(False)>
Public ReadOnly Property AvailableItems() As XPCollection(Of ItemH)
        Get
            ' The collection is created once per object, but its criteria are rebuilt on every
            ' read, so a change of the header's store room shows up the next time the lookup asks
            ' for items.
            If _AvailableItems Is Nothing Then
                _AvailableItems = New XPCollection(Of ItemH)(Session)
            End If
            RefreshAvailableStoreRoom()
            Return _AvailableItems
        End Get
    End Property

    ''' <summary>
    ''' Loads every ItemD in the header's store room and limits AvailableItems to their ItemH keys.
    ''' Example: ItemD rows for items A, A and B give the list A, A, B, and the lookup offers A and
    ''' B. The header must be set, since its StoreRoom is read.
    ''' </summary>
    Private Sub RefreshAvailableStoreRoom()
        If _AvailableItems Is Nothing Then
            Return
        End If
        Dim xpcAllItemsDs As New XPCollection(Of ItemD)(Session)
        If Not IsNothing(DirectEntryVoucherH.StoreRoom) Then
            xpcAllItemsDs.Criteria = CriteriaOperator.Parse("StoreRoom = ? ", _
                                                      DirectEntryVoucherH.StoreRoom)
        Else
            xpcAllItemsDs.Criteria = CriteriaOperator.Parse("StoreRoom = ? ", _
                                                      New Guid())
        End If

        Dim lst As New List(Of Guid)()
        For Each det As ItemD In xpcAllItemsDs
            lst.Add(det.ItemH.Oid)
        Next
        _AvailableItems.Criteria = New InOperator("Oid", lst)

    End Sub
    Private _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Private _noteAndSpecification As String
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property

    Private _needReason As String
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NeedReason", _needReason, value)
        End Set
    End Property

    Private _UnitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, Value)
        End Set
    End Property
    ''' <summary>
    ''' Price in terms of UnitPrice: UnitPrice 35 times Quantity 4 gives 140. Typed as Object,
    ''' though the value is a Double.
    ''' </summary>
    Public ReadOnly Property TotalPrice() As Object
        Get
            Return UnitPrice * Quantity
        End Get
    End Property


    ''' <summary>
    ''' The same product on Amount instead of UnitPrice: Amount 10 times Quantity 4 gives 40.
    ''' </summary>
    Public ReadOnly Property CurrentCurrencyTotalPrice() As Object
        Get
            Return Amount * Quantity
        End Get
    End Property
    Private _Amount As Double
    Public Property Amount() As Double
        Get
            Return _Amount
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("Amount", _Amount, Value)
        End Set
    End Property


    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    Public ReadOnly Property CurrencyRate() As Double
        Get
            ' When the header's status does not have MakePositive set, the rate comes from the
            ' header currency, or is 0 without one. Otherwise it is worked back from the line:
            ' UnitPrice 35 over Amount 10 gives 3.5. With Amount 0, the Double division yields
            ' Infinity, or NaN if UnitPrice is also 0, rather than an error.
            If Not DirectEntryVoucherH.DirectEntryVoucherStatus.MakePositive Then
                If Not IsNothing(DirectEntryVoucherH.Currency) Then
                    Return DirectEntryVoucherH.Currency.StoreCurrencyRate
                Else
                    Return 0
                End If
            Else
                Return UnitPrice / Amount
            End If
        End Get
    End Property
    ''' <summary>
    ''' Quantity of this line already taken back by posted return vouchers; a new return offers
    ''' Quantity minus this.
    ''' </summary>
    Private _ReturnedQuantity As Double
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property ReturnedQuantity() As Double
        Get
            Return _ReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ReturnedQuantity", _ReturnedQuantity, value)
        End Set
    End Property
End Class
