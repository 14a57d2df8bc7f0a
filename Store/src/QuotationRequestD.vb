' Models one priced line of a quotation request, owned by a QuotationRequestH through the paired
' association. OnChanged keeps two derived amounts in step with Quantity, SupplierPrice and
' VAT_Value. TotalPrice stays in the supplier's terms, while LocalPrice is converted with the
' header currency's StoreCurrencyRate, after which the header's total is summed again from every
' line. Line serial numbers come from the header's DMaxNumber counter: OnLoaded raises it to the
' highest loaded number, and BeginEdit advances it for a line that has none. AfterConstruction and
' OnSaving maintain the creator and last-update audit data.
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security

<DefaultClassOptions()> _
Public Class QuotationRequestD
    Inherits BaseObject ' For other options, see https://documentation.devexpress.com/#eXpressAppFramework/CustomDocument113146

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false,
        ' or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    Enum VatTypes
        Included = 1
        NotEncluded = 2
    End Enum
    ''' <summary>
    ''' Assumes QuotationRequestH is set on a VAT change, because the Currency check in that
    ''' case dereferences it without a guard.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)

        ' Assigning LocalPrice and TotalPrice below raises OnChanged again under those names,
        ' which match no case here, so the calculation does not recurse.
        Select Case propertyName
            Case "SupplierPrice", "Quantity"
                ' LocalPrice is cleared first, so without a header or a currency it stays 0 rather
                ' than keeping an amount converted at an old rate.
                LocalPrice = 0
                If Not IsNothing(Me.QuotationRequestH) AndAlso Not IsNothing(Me.QuotationRequestH.Currency) Then
                    ' TotalPrice at this point still holds its value from before this change,
                    ' because it is recomputed only after this block.
                    If Me.SupplierPrice > 0 Or Me.TotalPrice > 0 Then
                        ' Worked example: Quantity 2, SupplierPrice 50, rate 2 and VatValue 0.15
                        ' give 2 × 50 × 2 = 200, then 200 + 200 × 0.15 = 230.
                        Me.LocalPrice = (((Me.Quantity * Me.SupplierPrice) * Me.QuotationRequestH.Currency.StoreCurrencyRate))
                        If Not IsNothing(Me.VAT_Value) Then
                            ' VatValue is applied as a fraction added on top, so 0.15 adds 15
                            ' percent. With no VAT_Value, the converted amount is kept as it is.
                            Me.LocalPrice = Me.LocalPrice + (Me.LocalPrice * Me.VAT_Value.VatValue)
                        End If
                        Try
                            Dim temp As Double
                            temp = 0
                            ' The sum covers every line of the header, this one included with its
                            ' new LocalPrice, and is written through the header's TotalPrice
                            ' setter. Any exception is swallowed, and the header keeps its
                            ' previous total.
                            For Each item As QuotationRequestD In Me.QuotationRequestH.QuotationRequestDs
                                temp += item.LocalPrice
                            Next
                            Me.QuotationRequestH.TotalPrice = temp
                        Catch ex As Exception

                        End Try

                    End If
                End If
                ' TotalPrice is not converted: with the numbers above it is 100, or 115 with VAT.
                ' Unlike LocalPrice, it is recomputed even when there is no header or currency.
                Me.TotalPrice() = ((Me.Quantity * Me.SupplierPrice))
                If Not IsNothing(Me.VAT_Value) Then
                    Me.TotalPrice() = ((Me.Quantity * Me.SupplierPrice)) + ((Me.Quantity * Me.SupplierPrice) * Me.VAT_Value.VatValue)
                End If

            Case "VAT_Value"
                ' Unlike the price branch, LocalPrice here is recomputed without the
                ' positive-amount test, and the header total is not summed again. The header's
                ' getter picks up the new line amount on its next read, unless MakePositive is
                ' set.
                If Not IsNothing(Me.QuotationRequestH.Currency) Then
                    Me.LocalPrice = (((Me.Quantity * Me.SupplierPrice) * Me.QuotationRequestH.Currency.StoreCurrencyRate))
                    If Not IsNothing(Me.VAT_Value) Then
                        Me.LocalPrice = Me.LocalPrice + (Me.LocalPrice * Me.VAT_Value.VatValue)
                    End If
                End If

                If Not IsNothing(Me.VAT_Value) Then
                    Me.TotalPrice() = ((Me.Quantity * Me.SupplierPrice)) + ((Me.Quantity * Me.SupplierPrice) * Me.VAT_Value.VatValue)
                End If
        End Select
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.QuotationRequestH IsNot Nothing Then
            _serialNo = Me.QuotationRequestH.DMaxNumber
            _serialNo += 1
            Me.QuotationRequestH.DMaxNumber = _serialNo
        End If
    End Sub
    ''' <summary>
    ''' Raises the header's counter to at least this line's stored serial number. Once a header's
    ''' lines are loaded, the counter equals the highest of them and BeginEdit continues from there.
    ''' Any exception, such as from a line with no header, is swallowed.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If Me.QuotationRequestH.DMaxNumber < _serialNo Then
                Me.QuotationRequestH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every save refreshes the update stamp directly in the fields, bypassing the LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        '// Set LU data
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A new line starts with both creator and updater set to the current user and the current
        ' time. SerialNo stays 0 until BeginEdit numbers it.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        '// Set LU data
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub

    Private _MeetSpecifications As Boolean

    Public Property MeetSpecifications() As Boolean
        Get
            Return _MeetSpecifications
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("MeetSpecifications", _MeetSpecifications, value)
        End Set
    End Property

    Private _item As ItemH

    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue(Of ItemH)("Item", _item, value)
        End Set
    End Property

    Private _serialNo As Int64

    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue(Of Int64)("SerialNo", _serialNo, value)
        End Set
    End Property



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
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    '* Last Modify User 
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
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

    ''' <summary>
    ''' Line amount in the store currency with VAT included. It is set by this class's OnChanged and
    ''' by the header when its Currency changes, and it is summed into the header's TotalPrice.
    ''' </summary>
    Private _LocalPrice As Double
    Public Property LocalPrice() As Double
        Get
            Return _LocalPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalPrice", _LocalPrice, value)
        End Set
    End Property

    Private _SupplierPrice As Double
    Public Property SupplierPrice() As Double
        Get
            Return _SupplierPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("SupplierPrice", _SupplierPrice, value)
        End Set
    End Property

    Private _QuotationRequestH As QuotationRequestH

    ''' <summary>
    ''' The association name matches the header's QuotationRequestDs collection, so XPO keeps both
    ''' ends in step when this reference is assigned.
    ''' </summary>
    <Association("QuotationRequestDs-QuotationRequestH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property QuotationRequestH() As QuotationRequestH
        Get
            Return _QuotationRequestH
        End Get
        Set(ByVal value As QuotationRequestH)
            SetPropertyValue(Of QuotationRequestH)("QuotationRequestH", _QuotationRequestH, value)
        End Set
    End Property

    Private _Confirmed As Boolean

    Public Property Confirmed() As Boolean
        Get
            Return _Confirmed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Confirmed", _Confirmed, value)
        End Set
    End Property
    Private _Warranty As String

    Public Property Warranty() As String
        Get
            Return _Warranty
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Warranty", _Warranty, value)
        End Set
    End Property

    Private _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property
    ''' <summary>
    ''' Quantity × SupplierPrice plus VAT, with no currency conversion. Both this class's price
    ''' branch and the header's Currency handler test it, with SupplierPrice, to decide whether
    ''' LocalPrice is computed.
    ''' </summary>
    Private _TotalPrice As Double
    Public Property TotalPrice() As Double
        Get
            Return _TotalPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalPrice", _TotalPrice, value)
        End Set
    End Property
    Private _Locked As Boolean
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Locked() As Boolean
        Get
            Return _Locked
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Locked", _Locked, value)
        End Set
    End Property

    Private _canceled As Boolean
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property Canceled() As Boolean
        Get
            Return _canceled
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Canceled", _canceled, value)
        End Set
    End Property

    ''' <summary>
    ''' Changing it runs the VAT_Value branch of OnChanged. Its VatValue is applied as a fraction of
    ''' each amount.
    ''' </summary>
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
End Class
