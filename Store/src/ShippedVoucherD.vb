' Holds one item line of an outgoing shipment voucher: the item, quantity, notes, hidden price and
' return fields, and who created and last changed it. Line numbers come from a counter on the
' parent header. OnLoaded raises that counter to each loaded line's number, and BeginEdit takes
' the next value for a line that has none. So that new numbers continue past the stored ones, the
' header's existing lines must be loaded before a new line is first edited. Creation stamps are
' set once, and the last-update stamps are refreshed on every save.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
''' <summary>
''' Item line of an outgoing shipment voucher. Line numbers come from ShippedVoucherH.DMaxNumber
''' rather than from a database query.
''' </summary>
<DefaultClassOptions()> _
Public Class ShippedVoucherD
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso ShippedVoucherH IsNot Nothing Then
            _serialNo = ShippedVoucherH.DMaxNumber
            _serialNo += 1
            ShippedVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try
            If ShippedVoucherH.DMaxNumber < _serialNo Then
                ShippedVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the lookup records, no serial number is recomputed at save. Only the last-update
    ''' stamp changes.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        ' Nothing is renumbered here, so the number set in BeginEdit is the one that gets stored.
        MyBase.OnSaving()
        ' Fields are set directly so the LUUser setter's current-user substitution is
        ' bypassed.
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' These are the only places CRUser and CRDate are set by this class. The last-update pair
        ' starts with the same user and time and later changes only in OnSaving.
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
        Set(ByVal value As Long)
            ' A number assigned directly does not update the header counter until the line is
            ' reloaded through OnLoaded. A nonzero value also stops BeginEdit from numbering the
            ' line.
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _cRDate As Date
    ''' <summary>
    ''' The audit fields are hidden from list, detail and lookup views, so their values come only
    ''' from AfterConstruction and OnSaving unless code sets them.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    Private _cRUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As Date
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As SecuritySystemUser
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' The assigned value is ignored. Outside loading the current user is stored, and
            ' while loading the stored value is kept.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Private _shippedVoucherH As ShippedVoucherH
    ''' <summary>
    ''' A header has many lines. This link is hidden from all views.
    ''' </summary>
    <Association("ShippedVoucherDs-ShippedVoucherH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ShippedVoucherH() As ShippedVoucherH
        Get
            Return _shippedVoucherH
        End Get
        Set(ByVal value As ShippedVoucherH)
            ' Attaching a header does not number the line by itself. The number is assigned at the
            ' next BeginEdit while SerialNo is still 0.
            SetPropertyValue(Of ShippedVoucherH)("ShippedVoucherH", _shippedVoucherH, value)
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
    Private _quantity As Double
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property
    Private _noteAndSpecification As String
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property
    Private _needReason As String
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NeedReason", _needReason, value)
        End Set
    End Property
    Private _UnitPrice As Double
    ''' <summary>
    ''' UnitPrice, ReturnedQuantity and ItemD are hidden from every view, so they cannot be
    ''' edited through the standard list, detail or lookup views.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitPrice", _UnitPrice, value)
        End Set
    End Property
    Private _ReturnedQuantity As Double
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property ReturnedQuantity() As Double
        Get
            Return _ReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ReturnedQuantity", _ReturnedQuantity, value)
        End Set
    End Property
    Private _ItemD As ItemD
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ItemD() As ItemD
        Get
            Return _ItemD
        End Get
        Set(ByVal value As ItemD)
            ' The link to ItemD is hidden from every view like UnitPrice and ReturnedQuantity, so
            ' these fields are set only by code.
            SetPropertyValue(Of ItemD)("ItemD", _ItemD, value)
        End Set
    End Property

End Class
