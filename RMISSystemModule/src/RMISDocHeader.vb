' Persists a document header record that pairs a voucher type and a serial number with a temporary
' serial number and an associated debit note header. The header is the reference end of an
' association, so XPO places it in the debit note header's collection when one is assigned.
' LocalAmount is computed on read and never stored.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

<DefaultClassOptions()> _
Public Class RMISDocHeader
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    ''' <summary>
    ''' XPO creates every instance through this constructor, bound to the given session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    <ImmediatePostData()> _
    Public Property VoucherType As vtype
        Get
            Return _VoucherType
        End Get
        Set(value As vtype)
            SetPropertyValue("VoucherType", _VoucherType, value)
        End Set
    End Property
    Dim _VoucherType As vtype

    <ImmediatePostData()> _
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Dim _serialNo As Long

    <ImmediatePostData()> _
    Public Property TempSerialNo As Long
        Get
            Return fTempSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("TempSerialNo", fTempSerialNo, value)
        End Set
    End Property
    Private fTempSerialNo As Long

    ''' <summary>
    ''' Reference end of the association; the name must match the collection declared on
    ''' tblRMISDebitNoteH.
    ''' </summary>
    <Association("RMISDocHeaders-RMISDebitNoteH")> _
    <ImmediatePostData()>
    Public Property RMISDebitNoteH As tblRMISDebitNoteH
        Get
            Return _rMISDebitNoteH
        End Get
        Set(value As tblRMISDebitNoteH)
            SetPropertyValue("RMISDebitNoteH", _rMISDebitNoteH, value)
        End Set
    End Property
    Dim _rMISDebitNoteH As tblRMISDebitNoteH

    ''' <summary>
    ''' XPO stores the enum as its integer value, numbered in declaration order from zero, so
    ''' inserting or reordering members changes the meaning of stored rows. A new header starts as
    ''' ReceiptOutVoucher, the zero value.
    ''' </summary>
    Public Enum vtype
        ReceiptOutVoucher

        ReceiptInVoucher
        RevenueInvoice
        CreditVoucher
        DebitVoucher
    End Enum

    ''' <summary>
    ''' Read-only with no backing field, so the value is computed each time it is read.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property LocalAmount As Double
        Get
            Dim localValue As Double
            Dim amount As Double
            If Me.VoucherType = vtype.CreditVoucher Then
                localValue = amount
            ElseIf Me.VoucherType = vtype.ReceiptOutVoucher Then
                localValue = amount
            End If
            Return localValue
        End Get
    End Property
End Class
