Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' One row per calendar month, found by MonthOrder (1 for January to 12 for December). Each
''' voucher kind has its own flag, so a month can be open for one kind and closed for another. A
''' voucher dated in a month whose flag for its kind is False is refused.
''' </summary>
<DefaultClassOptions> _
Public Class OpenedClosedMonths
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Dim _monthOrder As Integer
    Dim _nativeName As String
    Dim _forigenName As String
    Dim _complexReceipt As Boolean
    Dim _complexPayment As Boolean
    Dim _obligationVoucher As Boolean
    Dim _salesInvoice As Boolean
    Dim _receiptVoucher As Boolean
    Dim _paymentVoucher As Boolean
    Dim _journalVoucher As Boolean
    Dim _debitNote As Boolean
    Dim _creditNote As Boolean
    Dim _bankVoucher As Boolean
    Dim _loadingVoucher As Boolean

    ''' <summary>
    ''' The month number, not a position in the year of any period. Lookups compare it with
    ''' Date.Month, and the journal month picker takes it as the month of the current year.
    ''' </summary>
    Public Property MonthOrder() As Integer
        Get
            Return _monthOrder
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MonthOrder", _monthOrder, value)
        End Set
    End Property

    Public Property NativeName() As String
        Get
            Return _nativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("NativeName", _nativeName, value)
        End Set
    End Property

    Public Property ForigenName() As String
        Get
            Return _forigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ForigenName", _forigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' Open flags, one per voucher kind. True means vouchers of that kind may be dated in this
    ''' month.
    ''' </summary>
    Public Property ComplexReceipt() As Boolean
        Get
            Return _complexReceipt
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ComplexReceipt", _complexReceipt, value)
        End Set
    End Property

    Public Property ComplexPayment() As Boolean
        Get
            Return _complexPayment
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ComplexPayment", _complexPayment, value)
        End Set
    End Property

    Public Property ObligationVoucher() As Boolean
        Get
            Return _obligationVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ObligationVoucher", _obligationVoucher, value)
        End Set
    End Property

    Public Property SalesInvoice() As Boolean
        Get
            Return _salesInvoice
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("SalesInvoice", _salesInvoice, value)
        End Set
    End Property

    Public Property ReceiptVoucher() As Boolean
        Get
            Return _receiptVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ReceiptVoucher", _receiptVoucher, value)
        End Set
    End Property

    Public Property PaymentVoucher() As Boolean
        Get
            Return _paymentVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PaymentVoucher", _paymentVoucher, value)
        End Set
    End Property

    Public Property JournalVoucher() As Boolean
        Get
            Return _journalVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("JournalVoucher", _journalVoucher, value)
        End Set
    End Property

    Public Property DebitNote() As Boolean
        Get
            Return _debitNote
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("DebitNote", _debitNote, value)
        End Set
    End Property

    Public Property CreditNote() As Boolean
        Get
            Return _creditNote
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CreditNote", _creditNote, value)
        End Set
    End Property

    Public Property BankVoucher() As Boolean
        Get
            Return _bankVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("BankVoucher", _bankVoucher, value)
        End Set
    End Property

    Public Property LoadingVoucher() As Boolean
        Get
            Return _loadingVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("LoadingVoucher", _loadingVoucher, value)
        End Set
    End Property

End Class
