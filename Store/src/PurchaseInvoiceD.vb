' Represents one persisted line of a purchase invoice, holding an item, quantity, prices and
' discount figures and linked to its PurchaseInvoiceH header. Lines are numbered through the
' header's DMaxNumber counter. Loading each line raises the counter to that line's serial, and
' editing a line that has no serial yet takes the next value, so the header must be assigned
' before the first edit. Changes to the discount fields call back into the header to recalculate
' discounts. Creation and last-update user and time are stamped when the object is constructed,
' and the last-update pair again on every save.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base.General

<DefaultClassOptions> _
Public Class PurchaseInvoiceD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso PurchaseInvoiceH IsNot Nothing Then
            _serialNo = PurchaseInvoiceH.DMaxNumber
            _serialNo += 1
            PurchaseInvoiceH.DMaxNumber = _serialNo

        End If
    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            ' Keeps the header counter at least as high as any loaded line's serial, so lines
            ' added afterwards follow on. Loading serials 2, 7 and 3 leaves DMaxNumber at 7, and
            ' the next new line gets 8. A line without a header throws here and the exception is
            ' swallowed, so it still loads.
            If PurchaseInvoiceH.DMaxNumber < _serialNo Then
                PurchaseInvoiceH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Every save restamps the last-update user and time. The fields are set directly, so
        ' OnChanged is not raised for them. DateTime.Now is the local machine time.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' AfterConstruction runs only for newly created objects, not for ones loaded from the
        ' database, so the creation stamp is set once and the last-update pair starts equal to it.
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

    End Sub
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            ' Assigning through this setter bypasses the header counter, so BeginEdit numbering
            ' applies only while the value is still 0.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _cRDate As DateTime
    ''' <summary>
    ''' The audit fields are hidden from every view. AfterConstruction fills all four, and OnSaving
    ''' refreshes the last-update pair.
    ''' </summary>
    <VisibleInDetailView(False), _
    VisibleInListView(False), _
    VisibleInLookupListView(False)> _
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), _
    VisibleInListView(False), _
    VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    <VisibleInDetailView(False), _
    VisibleInListView(False), _
    VisibleInLookupListView(False)> _
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property

    Private _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), _
    VisibleInListView(False), _
    VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    Private _PurchaseInvoiceH As PurchaseInvoiceH
    ''' <summary>
    ''' The association name pairs this reference with the header's collection of lines, so both
    ''' sides must use the same string. BeginEdit, OnLoaded and OnChanged all dereference this
    ''' header.
    ''' </summary>
    <VisibleInListView(False)> _
    <VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    <Association("PurchaseInvoiceDs-PurchaseInvoiceH")> _
    Public Property PurchaseInvoiceH() As PurchaseInvoiceH
        Get
            Return _PurchaseInvoiceH
        End Get
        Set(value As PurchaseInvoiceH)
            SetPropertyValue("PurchaseInvoiceH", _PurchaseInvoiceH, value)
        End Set
    End Property


    Private _item As ItemH
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("Item", _item, value)
        End Set
    End Property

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
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, value)
        End Set
    End Property


    ''' <summary>
    ''' Hidden and stored only through its setter; this class never computes it.
    ''' </summary>
    Private _TotalPrice As Double
    <VisibleInDetailView(False), VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property TotalPrice() As Double
        Get
            Return _TotalPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalPrice", _TotalPrice, value)
        End Set
    End Property
    <VisibleInDetailView(False), VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public ReadOnly Property UnitPriceAfterDiscount() As Double
        Get
            ' A line without a quantity yet gives 0, as infinity or NaN would make the CInt
            ' conversions in OnChanged throw OverflowException.
            If Quantity = 0 Then Return 0
            ' Reads the field, not the property. For example, TotalAfterDiscount 90 over Quantity
            ' 4 gives 22.5.
            Return _TotalAfterDiscount / Quantity
        End Get
    End Property
    ''' <summary>
    ''' _DiscountRatio backs DiscountRatio below, and _DiscountAmount, declared after this property,
    ''' backs DiscountAmount; the order of field declarations has no effect.
    ''' </summary>
    Private _DiscountRatio As Double
    Public Property DiscountAmount() As Double
        Get
            Return _DiscountAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DiscountAmount", _DiscountAmount, value)
        End Set
    End Property
    Dim _DiscountAmount As Double
    Public Property DiscountRatio() As Double
        Get
            Return _DiscountRatio
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DiscountRatio", _DiscountRatio, value)
        End Set
    End Property
    ''' <summary>
    ''' Serves as the numerator of UnitPriceAfterDiscount, and setting it reaches the
    ''' TotalAfterDiscount case in OnChanged.
    ''' </summary>
    Dim _TotalAfterDiscount As Double
    <VisibleInDetailView(False), VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property TotalAfterDiscount() As Double
        Get
            Return _TotalAfterDiscount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("TotalAfterDiscount", _TotalAfterDiscount, value)
        End Set
    End Property

    Protected Overrides Sub OnChanged(propertyName As String, oldValue As Object, newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' The case strings are the names passed to SetPropertyValue, so renaming a property also
        ' means renaming its case here. Both discount cases ask the header to recompute its
        ' discounts, which requires PurchaseInvoiceH to be set; with no header they throw
        ' NullReferenceException.
        Select Case propertyName
            Case "DiscountAmount"
                PurchaseInvoiceH.CalculateDiscount()
                Dim x As Integer = CInt(UnitPriceAfterDiscount)
            Case "DiscountRatio"
                PurchaseInvoiceH.CalculateDiscount()
                Dim x As Integer = CInt(UnitPriceAfterDiscount)
            Case "TotalAfterDiscount"
                Dim x As Integer = CInt(UnitPriceAfterDiscount)
        End Select
    End Sub
    Dim _ItemD As ItemD
    <VisibleInListView(False), VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property ItemD() As ItemD
        Get
            Return _ItemD
        End Get
        Set(ByVal value As ItemD)
            SetPropertyValue("ItemD", _ItemD, value)
        End Set
    End Property
    Dim _LocalAmount As Double
    <VisibleInListView(False), VisibleInDetailView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property LocalAmount() As Double
        Get
            Return _LocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalAmount", _LocalAmount, value)
        End Set
    End Property

End Class
