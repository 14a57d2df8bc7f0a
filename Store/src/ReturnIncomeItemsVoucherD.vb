' A persistent XPO line of a return-income-items voucher that links to a ReturnIncomeItemsVoucherH
' header and to an ItemH, holds quantities and a unit price, and derives a rounded TotalPrice.
' Line serial numbers come from the header's DMaxNumber counter. OnLoaded raises that counter to
' the highest serial already stored, and BeginEdit takes the next value for a line that has none,
' so the header must be set and its existing lines loaded before a new line is edited. Audit
' fields are filled in AfterConstruction for new objects and refreshed in OnSaving on every save.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.XtraEditors
Imports DevExpress.Utils

<DefaultClassOptions()> _
Public Class ReturnIncomeItemsVoucherD
    Inherits BaseObject

#Region " Constructors "
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#End Region
#Region " Methods "
    ''' <summary>
    ''' A serial of 0 (Nothing for Long) means the line is unnumbered, so it takes the header's
    ''' counter plus one and writes the new value back. For example, DMaxNumber 4 gives SerialNo 5
    ''' and leaves DMaxNumber at 5. A line with no header stays at 0.
    ''' </summary>
    Protected Overrides Sub BeginEdit()
        MyBase.BeginEdit()
        If _serialNo = Nothing AndAlso ReturnIncomeItemsVoucherH IsNot Nothing Then
            _serialNo = ReturnIncomeItemsVoucherH.DMaxNumber
            ' _serialNo is written directly, so no SerialNo change notification is raised for this
            ' assignment.
            _serialNo += 1
            ReturnIncomeItemsVoucherH.DMaxNumber = _serialNo
        End If
    End Sub

    ''' <summary>
    ''' Keeps the header counter at or above every loaded serial, so lines created later are
    ''' numbered after the stored ones. A counter of 2 and a loaded line with serial 7 leave the
    ''' counter at 7.
    ''' </summary>
    Protected Overrides Sub OnLoaded()
        MyBase.OnLoaded()

        ' Any exception here, such as the one raised when the line has no header, is caught and
        ' ignored, and loading carries on.
        Try
            If ReturnIncomeItemsVoucherH.DMaxNumber < _serialNo Then
                ReturnIncomeItemsVoucherH.DMaxNumber = _serialNo
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on each save, so LUUser and LUDate show the latest saver and time. The fields are set
    ''' directly, which bypasses the LUUser setter.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub

    ''' <summary>
    ''' Called for newly created objects, not for ones loaded from the database, so the creation
    ''' stamps are set once.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        _lUDate = Date.Now

        'Place your initialization code here.
    End Sub
#End Region
#Region " Properties "
    Dim _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Dim _cRDate As Date
    <DevExpress.Persistent.Base.VisibleInListViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInDetailViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property CRDate() As Date
        Get
            Return _cRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("CRDate", _cRDate, value)
        End Set
    End Property

    Dim _cRUser As SecuritySystemUser
    <DevExpress.Persistent.Base.VisibleInListViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInDetailViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property

    Dim _lUDate As Date
    <DevExpress.Persistent.Base.VisibleInListViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInDetailViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property LUDate() As Date
        Get
            Return _lUDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("LUDate", _lUDate, value)
        End Set
    End Property

    Dim _lUUser As SecuritySystemUser
    <DevExpress.Persistent.Base.VisibleInListViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInDetailViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' Outside loading, the value passed in is ignored and the current user is stored
            ' instead. The passed value is kept only while XPO loads the object from the database.
            If Not IsLoading Then
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            Else
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
            End If
        End Set
    End Property

    Dim _ReturnIncomeItemsVoucherH As ReturnIncomeItemsVoucherH
    ''' <summary>
    ''' The association name must match the one on the header's collection so that XPO can pair both
    ''' ends. The property is hidden from list, detail and lookup views.
    ''' </summary>
    <Association("ReturnIncomeItemsVoucherDs-ReturnIncomeItemsVoucherH"), DevExpress.Persistent.Base.VisibleInListViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInDetailViewAttribute(False)> _
    <DevExpress.Persistent.Base.VisibleInLookupListView(False)> _
    Public Property ReturnIncomeItemsVoucherH() As ReturnIncomeItemsVoucherH
        Get
            Return _ReturnIncomeItemsVoucherH
        End Get
        Set(ByVal value As ReturnIncomeItemsVoucherH)
            SetPropertyValue(Of ReturnIncomeItemsVoucherH)("ReturnIncomeItemsVoucherH", _ReturnIncomeItemsVoucherH, value)
        End Set
    End Property


    Dim _item As ItemH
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

    Dim _noteAndSpecification As String
    Public Property NoteAndSpecification() As String
        Get
            Return _noteAndSpecification
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NoteAndSpecification", _noteAndSpecification, value)
        End Set
    End Property

    Dim _needReason As String
    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NeedReason", _needReason, value)
        End Set
    End Property

    Dim _UnitPrice As Double
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitPrice", _UnitPrice, value)
        End Set
    End Property

    ''' <summary>
    ''' This property is computed on each read and has no setter. Formatting it as fixed-point and
    ''' parsing it back rounds it to the culture's default number of decimals, which is two in many
    ''' cultures. For example, UnitPrice 2.5 times Quantity 3.333 gives 8.3325, which becomes 8.33.
    ''' </summary>
    Public ReadOnly Property TotalPrice() As Double
        Get
            Return CDbl((UnitPrice * Quantity).ToString("f"))
        End Get
    End Property

    ''' <summary>
    ''' ReturnedQuantity, AlreadyReturnedQuantity and ArchivedQuantity hold whatever other code
    ''' sets, and nothing in this class relates them to Quantity.
    ''' </summary>
    Dim _ReturnedQuantity As Double
    Public Property ReturnedQuantity() As Double
        Get
            Return _ReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ReturnedQuantity", _ReturnedQuantity, value)
        End Set
    End Property

    Dim _AlreadyReturnedQuantity As Double
    Public Property AlreadyReturnedQuantity() As Double
        Get
            Return _AlreadyReturnedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("AlreadyReturnedQuantity", _AlreadyReturnedQuantity, value)
        End Set
    End Property

    Dim _ArchivedQuantity As Double
    Public Property ArchivedQuantity() As Double
        Get
            Return _ArchivedQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ArchivedQuantity", _ArchivedQuantity, value)
        End Set
    End Property

#End Region

End Class
