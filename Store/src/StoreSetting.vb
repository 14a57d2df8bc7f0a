' Defines a persistent settings record with a serial number and four Boolean switches. The
' switches are named for editing supplies-order and shipped quantities, for direct-entry voucher
' prices, and for a required-field rule on EquipmentsRequestD. The class has no logic; the code
' that reads these switches decides what they allow.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.Validation

<DefaultClassOptions()> _
Public Class StoreSetting
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub
    ''' <summary>
    ''' Unlike the other store classes, no serial number is assigned here, so it stays 0 until set.
    ''' </summary>
    Dim _SerialNo As Integer
    Public Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _SerialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' Each switch starts False for a new record, since no initialization code sets it.
    ''' </summary>
    Dim _CanEditSuppliesOrderQuantity As Boolean
    Public Property CanEditSuppliesOrderQuantity() As Boolean
        Get
            Return _CanEditSuppliesOrderQuantity
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CanEditSuppliesOrderQuantity", _CanEditSuppliesOrderQuantity, value)
        End Set
    End Property
    Dim _CanEditShippedQuantity As Boolean
    Public Property CanEditShippedQuantity() As Boolean
        Get
            Return _CanEditShippedQuantity
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanEditShippedQuantity", _CanEditShippedQuantity, value)
        End Set
    End Property
    Dim _CanEditDirectEntryVoucherPrices As Boolean
    Public Property CanEditDirectEntryVoucherPrices() As Boolean
        Get
            Return _CanEditDirectEntryVoucherPrices
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CanEditDirectEntryVoucherPrices", _CanEditDirectEntryVoucherPrices, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; nothing in this class reads it.
    ''' </summary>
    Dim _IsRequiredFieldEquipmentsRequestD As Boolean
    Public Property IsRequiredFieldEquipmentsRequestD() As Boolean
        Get
            Return _IsRequiredFieldEquipmentsRequestD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IsRequiredFieldEquipmentsRequestD", _IsRequiredFieldEquipmentsRequestD, value)
        End Set
    End Property

End Class
