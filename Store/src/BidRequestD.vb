' A persisted XPO record holding a serial number, an item, a quantity and the header it belongs
' to. Each setter goes through SetPropertyValue, so changes are tracked for saving and raise
' change notifications.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' One line of a bid request: an item of the purchase voucher and the quantity asked for. The
''' CreateBidsAndQuotation procedure makes the lines with their request.
''' </summary>
<DefaultClassOptions()> _
Public Class BidRequestD
    Inherits BaseObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' The class sets no default here, so a new line keeps 0 until a caller assigns a number.
    ''' </summary>
    Private _serialNo As Int64
    Public Property SerialNo() As Int64
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int64)
            SetPropertyValue("SerialNo", _serialNo, value)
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

    ''' <summary>
    ''' Setting this also adds the line to that header's BidRequestDs collection, because both sides
    ''' name the same association.
    ''' </summary>
    Private _BidRequestH As BidRequestH
    <Association("BidRequestDs-BidRequestH"), VisibleInListView(False), VisibleInDetailView(False), VisibleInLookupListView(False)> _
    Public Property BidRequestH() As BidRequestH
        Get
            Return _BidRequestH
        End Get
        Set(ByVal value As BidRequestH)
            SetPropertyValue("BidRequestH", _BidRequestH, value)
        End Set
    End Property
End Class
