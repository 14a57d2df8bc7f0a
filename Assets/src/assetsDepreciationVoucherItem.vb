' Holds one line of a depreciation voucher as an XPO persistent object, attached to its
' assetsDepreciationVoucherD through a named association. A serial number is drawn when the object
' is created, and drawn again when a new object is first saved. Each time it is one more than the
' highest SerialNo stored for this class. The remaining members are plain persisted values written
' through SetPropertyValue, which raises change notification so the object is marked modified. No
' value here is computed from another; callers fill them in.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class assetsDepreciationVoucherItem
    Inherits BaseObject

    ''' <summary>
    ''' XPO requires this constructor; the session given here is the one every Evaluate call below
    ''' queries.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Renumbering runs only while the object is still new, so a saved item keeps its SerialNo on
    ''' later saves. If the table has no rows yet, the number from AfterConstruction stays. For
    ''' example, an item given 6 at creation is saved as 7 if another item saved meanwhile already
    ''' holds 6.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' Both queries read this class, as every numbered class here does, so items are
            ' numbered 1, 2, 3 among themselves.
            If Session.Evaluate(GetType(assetsDepreciationVoucherItem), CriteriaOperator.Parse("COUNT()"), Nothing) > 0 Then
                Me.SerialNo = 1 + Session.Evaluate(GetType(assetsDepreciationVoucherItem), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
            End If
        End If
    End Sub
    ''' <summary>
    ''' XPO calls this only for objects created in code, not for ones loaded from the database, so a
    ''' loaded item keeps its stored number.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' This is the initial number. For example, a highest item SerialNo of 41 gives 42. With
        ' no item rows, MAX has no value and the sum evaluates to 1.
        Me.SerialNo = 1 + Session.Evaluate(GetType(assetsDepreciationVoucherItem), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            ' SetPropertyValue stores the value and raises OnChanged with the property name, which
            ' marks the item modified.
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _depreciationStartDate As DateTime
    Public Property DepreciationStartDate() As DateTime
        Get
            Return _depreciationStartDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DepreciationStartDate", _depreciationStartDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as entered; BookValue, Quantity and UnitValue are not cross-checked here, so nothing
    ''' keeps BookValue equal to Quantity times UnitValue.
    ''' </summary>
    Private _bookValue As Double
    Public Property BookValue() As Double
        Get
            Return _bookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("BookValue", _bookValue, value)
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

    Private _unitValue As Double
    Public Property UnitValue() As Double
        Get
            Return _unitValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("UnitValue", _unitValue, value)
        End Set
    End Property

    Private _dateOfLastCalculated As DateTime
    Public Property DateOfLastCalculated() As DateTime
        Get
            Return _dateOfLastCalculated
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("DateOfLastCalculated", _dateOfLastCalculated, value)
        End Set
    End Property

    Private _daysNumber As Long
    Public Property DaysNumber() As Long
        Get
            Return _daysNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DaysNumber", _daysNumber, value)
        End Set
    End Property

    Private _depreciationOfPeriod As Double
    Public Property DepreciationOfPeriod() As Double
        Get
            Return _depreciationOfPeriod
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DepreciationOfPeriod", _depreciationOfPeriod, value)
        End Set
    End Property

    Private _creationDate As DateTime
    Public Property CreationDate() As DateTime
        Get
            Return _creationDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CreationDate", _creationDate, value)
        End Set
    End Property

    Private _oldCumulativeDepreciation As Double
    Public Property OldCumulativeDepreciation() As Double
        Get
            Return _oldCumulativeDepreciation
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("OldCumulativeDepreciation", _oldCumulativeDepreciation, value)
        End Set
    End Property

    ''' <summary>
    ''' The association name must match the one on the collection end in assetsDepreciationVoucherD,
    ''' which is how XPO pairs the two ends.
    ''' </summary>
    Private _assetsDepreciationVoucherD As assetsDepreciationVoucherD
    <Association("assetsDepreciationVoucherItems-assetsDepreciationVoucherD")> _
    Public Property assetsDepreciationVoucherD() As assetsDepreciationVoucherD
        Get
            Return _assetsDepreciationVoucherD
        End Get
        Set(ByVal value As assetsDepreciationVoucherD)
            SetPropertyValue("assetsDepreciationVoucherD", _assetsDepreciationVoucherD, value)
        End Set
    End Property

    Private _depreciationRate As Double
    Public Property DepreciationRate() As Double
        Get
            Return _depreciationRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DepreciationRate", _depreciationRate, value)
        End Set
    End Property

    Private _voucherDate As DateTime
    Public Property VoucherDate() As DateTime
        Get
            Return _voucherDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("VoucherDate", _voucherDate, value)
        End Set
    End Property

    ''' <summary>
    ''' VoucherNo, VoucherDate and VoucherType are stored on each item and are not taken from the
    ''' linked assetsDepreciationVoucherD here.
    ''' </summary>
    Private _voucherNo As Long
    Public Property VoucherNo() As Long
        Get
            Return _voucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("VoucherNo", _voucherNo, value)
        End Set
    End Property

    Private _voucherType As String
    Public Property VoucherType() As String
        Get
            Return _voucherType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherType", _voucherType, value)
        End Set
    End Property

End Class
