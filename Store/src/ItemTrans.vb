' Stores one stock movement: its voucher identity, the store room, the item header and detail it
' concerns, the quantity and prices, accounting links such as account, fund, cost center and
' supplier, and the people and departments involved. The class has no construction or save hooks,
' so every value, numbers and dates included, comes from the caller. No property carries an
' Association attribute, so ItemH, ItemD and StoreRoom have no collection of these rows; code
' reaches an item's movements by querying on the ItemH property.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.DC
Imports FundAccountingSys.Module
Imports HR
Imports FundAccountingSys.Module.General

Imports DevExpress.ExpressApp.Xpo

Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
''' <summary>
''' One stock movement row. ItemH.CurrentQuantity sums Quantity over the rows pointing at an item.
''' </summary>
<DefaultClassOptions> _
Public Class ItemTrans
    Inherits BaseObject

    ''' <summary>
    ''' The row belongs to this Session; objects assigned to its reference properties must come from
    ''' the same Session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' Nothing in this class assigns it; callers set the number.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' The string passed to SetPropertyValue must equal the property name so that change
            ' notification and modified tracking reach the right member; the same holds for every
            ' setter below.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _voucherName As String
    Public Property VoucherName() As String
        Get
            Return _voucherName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherName", _voucherName, value)
        End Set
    End Property
    Private _voucherForigenName As String
    Public Property VoucherForigenName() As String
        Get
            Return _voucherForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherForigenName", _voucherForigenName, value)
        End Set
    End Property
    Private _storeRoom As StoreRoom
    ''' <summary>
    ''' ItemH.CurrentQuantity ignores this property, so a per-room balance needs a criteria on both
    ''' ItemH and StoreRoom.
    ''' </summary>
    Public Property StoreRoom() As StoreRoom
        Get
            Return _storeRoom
        End Get
        Set(ByVal value As StoreRoom)
            SetPropertyValue("StoreRoom", _storeRoom, value)
        End Set
    End Property
    ''' <summary>
    ''' A login user, kept separately from tblEmployee.
    ''' </summary>
    Private _Emplyee As SecuritySystemUser
    Public Property Employee() As SecuritySystemUser
        Get
            Return _Emplyee
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue("Employee", _Emplyee, value)
        End Set
    End Property
    Private _Account As tblAccount
    Public Property Account() As tblAccount
        Get
            Return _Account
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("Account", _Account, value)
        End Set
    End Property
    Private _Fund As tblFund
    Public Property Fund() As tblFund
        Get
            Return _Fund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("Fund", _Fund, value)
        End Set
    End Property
    Private _automatic As Boolean
    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property

    Private _itemD As ItemD
    ''' <summary>
    ''' Nothing here checks that this ItemD belongs to the ItemH set on the same row, so callers
    ''' keep the two in step.
    ''' </summary>
    Public Property ItemD() As ItemD
        Get
            Return _itemD

        End Get
        Set(ByVal value As ItemD)

            SetPropertyValue("ItemD", _itemD, value)
        End Set
    End Property
    ''' <summary>
    ''' ItemH.CurrentQuantity filters transactions on this property.
    ''' </summary>
    Private _ItemH As ItemH
    ''' <summary>
    ''' ItemH.CurrentQuantity names this property in its criteria text, so renaming it without
    ''' changing that criteria makes the sum fail and CurrentQuantity return 0.
    ''' </summary>
    Public Property ItemH() As ItemH
        Get
            Return _ItemH
        End Get
        Set(ByVal value As ItemH)
            SetPropertyValue("ItemH", _ItemH, value)
        End Set
    End Property


    ''' <summary>
    ''' Added as-is into ItemH.CurrentQuantity.
    ''' </summary>
    Private _quantity As Double
    ''' <summary>
    ''' Signs are kept in the sum. For example, rows of 10 and -3 for one item give a
    ''' CurrentQuantity of 7.
    ''' </summary>
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property
    Private _userStartQuantity As Double
    ''' <summary>
    ''' Not part of ItemH.CurrentQuantity, which sums only Quantity.
    ''' </summary>
    Public Property UserStartQuantity() As Double
        Get
            Return _userStartQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UserStartQuantity", _userStartQuantity, value)
        End Set
    End Property

    Private _suppliesOrder As EquipmentsRequestH
    Public Property SuppliesOrder() As EquipmentsRequestH
        Get
            Return _suppliesOrder
        End Get
        Set(ByVal value As EquipmentsRequestH)
            SetPropertyValue("SuppliesOrder", _suppliesOrder, value)
        End Set
    End Property
    Private _costCenter As tblCostCenter
    Public Property CostCenter() As tblCostCenter
        Get
            Return _costCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("CostCenter", _costCenter, value)
        End Set
    End Property

    Private _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Note", _note, value)
        End Set
    End Property

    Private _tblEmployee As tblEmployee
    Public Property tblEmployee() As tblEmployee
        Get
            Return _tblEmployee
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("tblEmployee", _tblEmployee, value)
        End Set
    End Property

    Private _department As Department
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property
    Private _subDepartment As SubDepartment
    ''' <summary>
    ''' Not checked against Department; any pair can be stored.
    ''' </summary>
    Public Property SubDepartment() As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property
    Private _AveragePrice As Double
    ''' <summary>
    ''' Stored as given; this class computes no average and does not read NotInAveragePrice.
    ''' </summary>
    Public Property AveragePrice() As Double
        Get
            Return _AveragePrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("AveragePrice", _AveragePrice, value)
        End Set
    End Property


    Private _NotInAveragePrice As Boolean
    Public Property NotInAveragePrice() As Boolean
        Get
            Return _NotInAveragePrice
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("NotInAveragePrice", _NotInAveragePrice, value)
        End Set
    End Property

    ''' <summary>
    ''' Not stamped by this class, unlike the item records; callers set it. VoucherCRDate is stored
    ''' separately.
    ''' </summary>
    Private _CRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _CRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Private _VoucherCRDate As DateTime
    Public Property VoucherCRDate() As DateTime
        Get
            Return _VoucherCRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("VoucherCRDate", _VoucherCRDate, value)
        End Set
    End Property
    Private _UnitPrice As Double
    ''' <summary>
    ''' Separate from ItemH.UnitPrice; a later change to the item's price leaves existing rows
    ''' unchanged.
    ''' </summary>
    Public Property UnitPrice() As Double
        Get
            Return _UnitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitPrice", _UnitPrice, value)
        End Set
    End Property

    Private _Supplier As tblSupplier
    Public Property Supplier() As tblSupplier
        Get
            Return _Supplier
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("Supplier", _Supplier, value)
        End Set
    End Property

End Class
