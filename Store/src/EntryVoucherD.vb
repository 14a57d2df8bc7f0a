' Persistent XPO detail line of an entry voucher, linked to its EntryVoucherH header. It holds an
' item (ItemH and ItemD), quantities (entered, original, shipped, returned), a unit price, notes
' and audit stamps. Line numbers come from the header's DMaxNumber counter. OnLoaded raises the
' counter to the highest serial among loaded lines, and BeginEdit gives an unnumbered line the
' next value and writes it back. A line therefore has to be linked to its header before its first
' edit to receive a number.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Data.Filtering
<DefaultClassOptions()> _
Public Class EntryVoucherD
    Inherits BaseObject
    Private _needReason As String
    Private _noteAndSpecification As String
    Private _quantity As Double
    Private _item As ItemH
    Private _EntryVoucherH As EntryVoucherH
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _lUDate As Date
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Private _cRDate As Date
    Private _serialNo As Long
    Private _UnitPrice As Double
    Private _originalQuantity As Double
    Private _ShippedQuantity As Double
    Private _ItemD As ItemD
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' Place your initialization code here.
    End Sub
    ''' <summary>
    ''' The line number is given on first edit only, while SerialNo is still 0. A line without an
    ''' EntryVoucherH takes none.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = 0 AndAlso Me.EntryVoucherH IsNot Nothing Then
            _serialNo = Me.EntryVoucherH.DMaxNumber
            _serialNo += 1
            Me.EntryVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()
        Try

            If Me.EntryVoucherH.DMaxNumber < _serialNo Then
                Me.EntryVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception
        End Try
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only the last-updater stamps change on save; SerialNo is not assigned here.
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Creator and last-updater are the current user's record, loaded in this line's own
        ' session.
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = DateTime.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = DateTime.Now

        ' Place here your initialization code.
    End Sub

    ''' <summary>
    ''' 0 means not yet numbered, and BeginEdit fills it once a header is set. A non-zero value
    ''' assigned here stops BeginEdit from numbering the line, and OnLoaded still pushes it into the
    ''' header counter.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property CRUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property LUUser() As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            ' Whatever value is assigned, the stored user is always the current user.
            ' Assignments made while loading keep the stored value.
            If Not IsLoading Then
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Many side of the EntryVoucherDs-EntryVoucherH association; BeginEdit and OnLoaded read and
    ''' write the header's DMaxNumber through it.
    ''' </summary>
    <Association("EntryVoucherDs-EntryVoucherH"), VisibleInLookupListView(False), VisibleInDetailView(False), VisibleInListView(False)> _
    Public Property EntryVoucherH() As EntryVoucherH
        Get
            Return _EntryVoucherH
        End Get
        Set(ByVal value As EntryVoucherH)
            SetPropertyValue(Of EntryVoucherH)("EntryVoucherH", _EntryVoucherH, value)
        End Set
    End Property
    Public Property Item() As ItemH
        Get
            Return _item
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue(Of ItemH)("Item", _item, value)
        End Set
    End Property
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NeedReason", _needReason, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as given; TotalPrice is derived from it and Quantity on each read.
    ''' </summary>
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitPrice", _UnitPrice, value)
        End Set
    End Property
    ''' <summary>
    ''' Formatted text, not a number: UnitPrice times Quantity with the fixed-point "f" format,
    ''' whose decimal digits and separator come from the current culture. For example, 2.5 times 3
    ''' gives "7.50" where two decimals are the default. The property has no declared type, so it is
    ''' exposed as Object.
    ''' </summary>
    ReadOnly Property TotalPrice
        Get
            Return (UnitPrice * Quantity).ToString("f")
        End Get
    End Property
    ''' <summary>
    ''' OriginalQuantity, ItemD and ShippedQuantity are hidden from all views and not written by
    ''' this class.
    ''' </summary>
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property OriginalQuantity() As Double
        Get
            Return _originalQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OriginalQuantity", _originalQuantity, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ItemD() As ItemD
        Get
            Return _ItemD
        End Get
        Set(ByVal value As ItemD)
            SetPropertyValue(Of ItemD)("ItemD", _ItemD, value)
        End Set
    End Property
    <VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> Public Property ShippedQuantity() As Double
        Get
            Return _ShippedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ShippedQuantity", _ShippedQuantity, value)
        End Set
    End Property
    ''' <summary>
    ''' Quantity of this line already taken back by posted return vouchers; a new return offers
    ''' Quantity minus this.
    ''' </summary>
    Private _ReturnedQuantity As Double
    ''' <summary>
    ''' Stored as given, with no check in this class against Quantity.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)> Public Property ReturnedQuantity() As Double
        Get
            Return _ReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ReturnedQuantity", _ReturnedQuantity, value)
        End Set
    End Property
End Class
