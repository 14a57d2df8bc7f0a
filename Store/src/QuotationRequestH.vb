' Models the header of a quotation request: a numbered record that owns its QuotationRequestD
' lines, links to a PurchaseVoucherH, and holds a currency whose StoreCurrencyRate converts line
' prices. Numbering follows the same pattern as PurchaseVoucherStatus: a provisional maximum plus
' one in AfterConstruction, checked again against stored records in OnSaving. A Currency change
' recomputes each line's LocalPrice, and TotalPrice sums those amounts on each read unless the
' linked voucher status has MakePositive set. In that case the stored total stands and the
' appearance rule disables the view items. DMaxNumber is the counter from which lines take their
' own serial numbers.
Imports System
Imports System.Linq
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports FundAccountingSys.Module

''' <summary>
''' The appearance rule disables every view item (TargetItems "*") whenever the linked voucher's
''' status has MakePositive true. SerialNo is the default property, standing for the header in
''' captions and lookups.
''' </summary>
<System.ComponentModel.DefaultProperty("SerialNo")> _
<Appearance("HideFieldsONTransmitPurchase", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="PurchaseVoucherH.PurchaseVoucherStatus.MakePositive = True", Context:="Any", Enabled:=False, priority:=0)> _
<DefaultClassOptions()> _
Public Class QuotationRequestH
    Inherits BaseObject ' For other options, see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument113146

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Same renumbering as PurchaseVoucherStatus: if any header is stored, an unsaved header
        ' takes 1 + MAX(SerialNo) again at save time. One built as 8 saves as 9 if another 8 was
        ' saved in the meantime.
        If Session.IsNewObject(Me) AndAlso (Session.Evaluate(GetType(QuotationRequestH), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0) Then
            Me.SerialNo = 1 + Session.Evaluate(GetType(QuotationRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub
    ''' <summary>
    ''' Unlike PurchaseVoucherStatus, the provisional number goes through the SerialNo setter. It
    ''' therefore raises OnChanged with "SerialNo", which no case handles.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        '// If im a new object inset the max ID
        Me.SerialNo = 1 + Session.Evaluate(GetType(QuotationRequestH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        '// Set LU data
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        Select Case propertyName
            Case "Currency"
                ' Skipped while loading from storage, so reading a header does not rewrite its
                ' lines' stored amounts.
                If IsLoading Then Exit Select
                ' Each line is recomputed with the same formula as the line's own OnChanged. With
                ' Quantity 2, SupplierPrice 50 and VatValue 0.15, a new rate of 3 gives 300 + 45 =
                ' 345. Clearing the currency leaves every line at 0.
                For Each item As QuotationRequestD In QuotationRequestDs
                    item.LocalPrice = 0
                    If Not IsNothing(Me.Currency) Then
                        ' A line with neither a positive price nor a positive total keeps
                        ' LocalPrice 0.
                        If item.SupplierPrice > 0 Or item.TotalPrice > 0 Then
                            item.LocalPrice = ((item.Quantity * item.SupplierPrice) * Me.Currency.StoreCurrencyRate)
                            If Not IsNothing(item.VAT_Value) Then
                                item.LocalPrice = item.LocalPrice + (item.LocalPrice * item.VAT_Value.VatValue)
                            End If
                        End If
                    End If
                Next

        End Select
    End Sub
    Private _Supplier As tblSupplier
    ''' <summary>
    ''' Assigns the field directly, so unlike the SetPropertyValue properties it raises no
    ''' OnChanged. Notes and the date, place and period properties below work the same way.
    ''' </summary>
    Public Property Supplier As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            _Supplier = value
        End Set
    End Property

    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    '* Creation Date 
    Private _cRDate As DateTime
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property

    '* Creator User 
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property

    '* Last Modify Date 
    Private _lUDate As DateTime

    '* Last Modify User 
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Outside loading, any assigned user is replaced by the current one; the given value
            ' is kept only while loading.
            If Not IsLoading Then
                SetPropertyValue("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    Private _Notes As String
    Public Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property


    ''' <summary>
    ''' Counter of the highest line serial number seen for this header. Lines read and advance it in
    ''' BeginEdit and raise it in OnLoaded.
    ''' </summary>
    Public _dmaxSerial As Int16 = 0

    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DMaxNumber() As Int64
        Get
            Return _dmaxSerial
        End Get
        Set(ByVal value As Int64)
            _dmaxSerial = value
        End Set
    End Property

    ''' <summary>
    ''' The other end of the lines' QuotationRequestH association. GetCollection returns the lines
    ''' whose reference points at this header, and both OnChanged and the total walk it.
    ''' </summary>
    <Association("QuotationRequestDs-QuotationRequestH")> _
    Public ReadOnly Property QuotationRequestDs() As XPCollection(Of QuotationRequestD)
        Get
            Return GetCollection(Of QuotationRequestD)("QuotationRequestDs")
        End Get
    End Property

    Private _PurchaseVoucherH As PurchaseVoucherH
    ''' <summary>
    ''' Its PurchaseVoucherStatus drives both the appearance rule and whether TotalPrice is
    ''' recomputed.
    ''' </summary>
    <Association("QuotationRequestHs-PurchaseVoucherH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property PurchaseVoucherH() As PurchaseVoucherH
        Get
            Return _PurchaseVoucherH
        End Get
        Set(ByVal value As PurchaseVoucherH)
            SetPropertyValue("PurchaseVoucherH", _PurchaseVoucherH, value)
        End Set
    End Property
    Private _totalPrice As Double
    Public Property TotalPrice As Double
        Get
            ' Needs PurchaseVoucherH and its PurchaseVoucherStatus to be set, or the read
            ' throws. Unless MakePositive is true, every read recomputes the total as the sum
            ' of the lines' LocalPrice, which already holds quantity × price, as the lines and
            ' UpdateTotalPrice sum it. Example: lines 215.625 and 100 give 315.625.
            If Not Me.PurchaseVoucherH.PurchaseVoucherStatus.MakePositive = True Then
                _totalPrice = 0.0
                For Each item In QuotationRequestDs
                    _totalPrice += item.LocalPrice
                Next
            End If
            Return _totalPrice
        End Get
        Set(ByVal value As Double)
            ' When MakePositive is true, the value stored here, for instance by a line's
            ' OnChanged, is what the getter returns. Otherwise it is overwritten on the next read.
            _totalPrice = value
        End Set
    End Property
    Private _pricesPostedDate As Date
    Public Property PricesPostedDate As Date
        Get
            Return _pricesPostedDate
        End Get
        Set(ByVal value As Date)
            _pricesPostedDate = value
        End Set
    End Property

    Private _deliveryPlace As String
    Public Property DeliveryPlace As String
        Get
            Return _deliveryPlace
        End Get
        Set(ByVal value As String)
            _deliveryPlace = value
        End Set
    End Property

    Private _suppliesPeriod As String
    Public Property SuppliesPeriod As String
        Get
            Return _suppliesPeriod
        End Get
        Set(ByVal value As String)
            _suppliesPeriod = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the getter's sum into the stored field without returning it, under the same
    ''' MakePositive test and with the same need for PurchaseVoucherH and its status. With
    ''' MakePositive true the field is left untouched.
    ''' </summary>
    Public Sub UpdateTotalPrice()
        If Not Me.PurchaseVoucherH.PurchaseVoucherStatus.MakePositive = True Then
            _totalPrice = 0.0
            For Each item In QuotationRequestDs
                _totalPrice += item.LocalPrice
            Next
        End If
    End Sub
    Private _VAT_Value As ValueAddedTax
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property VAT_Value() As ValueAddedTax
        Get
            Return _VAT_Value
        End Get
        Set(ByVal value As ValueAddedTax)
            SetPropertyValue("VAT_Value", _VAT_Value, value)
        End Set
    End Property

    Private _IncludeingVat As Boolean
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property IncludeingVat() As Boolean
        Get
            Return _IncludeingVat
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IncludeingVat", _IncludeingVat, value)
        End Set
    End Property

    ''' <summary>
    ''' Set through SetPropertyValue so that the Currency case of OnChanged fires and converts every
    ''' line again. Lines also read its StoreCurrencyRate when their own prices change.
    ''' </summary>
    Private _Currency As tblCurrency
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Currency() As tblCurrency
        Get
            Return _Currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("Currency", _Currency, value)
        End Set
    End Property

End Class
