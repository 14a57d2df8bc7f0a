' Defines a persistent record that refers to another record by a raw Guid and a type string, with
' a serial number, a creation date and a description. It also declares the priority levels used by
' ShippedVoucherH.Priority. No numbering or date stamping happens here, so callers fill every
' field.
Imports System
Imports System.ComponentModel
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
Public Class StoreVouchersPriorityTrans
    Inherits BaseObject
    ''' <summary>
    ''' Values start at 1, so an unassigned priority field holding 0 matches no member.
    ''' </summary>
    Public Enum StoreVouchersPriorities
        Low = 1
        Medium = 2
        High = 3
    End Enum
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    ''' <summary>
    ''' A plain Guid, not a reference: no association links it to its target, and it is Guid.Empty
    ''' until set.
    ''' </summary>
    Dim _TargetOid As Guid
    Public Property TargetOid As Guid
        Get
            Return _TargetOid
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("TargetOid", _TargetOid, value)
        End Set
    End Property

    Dim _SerialNo As Integer
    Public Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SerialNo", _SerialNo, value)
        End Set
    End Property
    Dim _VoucherType As String
    Public Property VoucherType() As String
        Get
            Return _VoucherType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VoucherType", _VoucherType, value)
        End Set
    End Property
    Dim _CRDate As Date
    Public Property CRDate() As Date
        Get
            Return _CRDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CRDate", _CRDate, value)
        End Set
    End Property

    Dim _Description As String
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _Description, value)
        End Set
    End Property
End Class
