' Persists one XPO detail record that carries amounts, a customer and invoice, a revenue
' classification, fund-accounting dimensions, bank and check data, and links to several note and
' voucher documents. Every property stores its value through SetPropertyValue, and
' ImmediatePostData makes XAF post each edit at once so that dependent values refresh in the open
' view. Four setters chain into one calculation: setting DiscountValue, or assigning
' RMISCustomerBalanceDistributionH, sets AmountToPaid, which is copied into
' AmountToPaidAfterDiscount, which is converted into LocaAmount through the currency's rate. Every
' step of that chain is skipped while XPO is loading or saving the object, so stored values come
' back from the database unchanged.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base

''' <summary>
''' DefaultClassOptions lets XAF show the class in navigation and offer it as a data source for
''' reports, so its records can be browsed without a dedicated view.
''' </summary>
<DefaultClassOptions()> _
Public Class RMISDBDetail
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Dim _rMISTransferOwnerShip As RMISTransferOwnerShip

    ''' <summary>
    ''' XPO builds every instance, new or loaded, through this constructor, and the object belongs
    ''' to the given session for its whole life; references assigned to it must come from the same
    ''' session.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' SetPropertyValue records the new value in the field and raises a change notification only
    ''' when the value differs from the old one. ImmediatePostData makes the editor push each change
    ''' right away instead of on focus loss.
    ''' </summary>
    <ImmediatePostData()>
    Public Property SerialNo As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    ''' <summary>
    ''' A Dim at class level is Private in Visual Basic, the same as the fields declared with
    ''' Private elsewhere in this class.
    ''' </summary>
    Dim _serialNo As Long

    <ImmediatePostData()>
    Public Property CreditSerialNo As Long
        Get
            Return _CreditSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("CreditSerialNo", _CreditSerialNo, value)
        End Set
    End Property
    Dim _CreditSerialNo As Long

    ''' <summary>
    ''' NonPersistent keeps this flag out of the database, so it is False on every freshly loaded
    ''' object and lives only as long as the object in memory.
    ''' </summary>
    <NonPersistent()> _
    Public Property Selected() As Boolean
        Get
            Return _Selected
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Selected", _Selected, value)
        End Set
    End Property
    Private _Selected As Boolean

    <ImmediatePostData()>
    Public Property NoteDate As Date
        Get
            Return _NoteDate
        End Get
        Set(value As Date)
            SetPropertyValue("NoteDate", _NoteDate, value)
        End Set
    End Property
    Dim _NoteDate As Date

    ''' <summary>
    ''' Points to another record of this same type, so one detail can refer to a sibling detail; XPO
    ''' stores it as that record's key.
    ''' </summary>
    <ImmediatePostData()>
    Public Property NoteOid As RMISDBDetail
        Get
            Return _NoteOid
        End Get
        Set(value As RMISDBDetail)
            SetPropertyValue("NoteOid", _NoteOid, value)
        End Set
    End Property
    Dim _NoteOid As RMISDBDetail

    <ImmediatePostData()> _
    Public Property TransactionDate As Date
        Get
            Return _TransactionDate
        End Get
        Set(value As Date)
            SetPropertyValue("TransactionDate", _TransactionDate, value)
        End Set
    End Property
    Private _TransactionDate As Date
    <ImmediatePostData()>
    Public Property TranferStatus As InvoiceStatus2
        Get
            Return fTranferStatus
        End Get
        Set(value As InvoiceStatus2)
            SetPropertyValue("TranferStatus", fTranferStatus, value)
        End Set
    End Property
    Private fTranferStatus As InvoiceStatus2

    <ImmediatePostData()> _
    Public Property InvoiceStatus As InvoiceStatus
        Get
            Return _invoiceStatus
        End Get
        Set(value As InvoiceStatus)
            SetPropertyValue("InvoiceStatus", _invoiceStatus, value)
        End Set
    End Property
    Private _invoiceStatus As InvoiceStatus

    ''' <summary>
    ''' Plain reference without an Association attribute, so XPO keeps only a key column here and
    ''' maintains no collection of details on the invoice side.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property InvoiceOid As tblRMISRevenueInvoiceH
        Get
            Return _InvoiceOid
        End Get
        Set(value As tblRMISRevenueInvoiceH)
            SetPropertyValue("InvoiceOid", _InvoiceOid, value)
        End Set
    End Property
    Private _InvoiceOid As tblRMISRevenueInvoiceH

    <ImmediatePostData()> _
    Public Property checkRef As Long
        Get
            Return _checkRef
        End Get
        Set(value As Long)
            SetPropertyValue("checkRef", _checkRef, value)
        End Set
    End Property
    Private _checkRef As Long


    <ImmediatePostData()> _
    Public Property customerNo As Long
        Get
            Return _customerNo
        End Get
        Set(value As Long)
            SetPropertyValue("customerNo", _customerNo, value)
        End Set
    End Property
    Private _customerNo As Long

    <ImmediatePostData()> _
    Public Property InsuranceIDNo As Long
        Get
            Return _InsuranceIDNo
        End Get
        Set(value As Long)
            SetPropertyValue("InsuranceIDNo", _InsuranceIDNo, value)
        End Set
    End Property
    Private _InsuranceIDNo As Long

    <ImmediatePostData()> _
    Public Property FundTransaction As Long
        Get
            Return _FundTransaction
        End Get
        Set(value As Long)
            SetPropertyValue("FundTransaction", _FundTransaction, value)
        End Set
    End Property
    Private _FundTransaction As Long
    ''' <summary>
    ''' Computed on every read from TotalAmount minus PrevPayment and has no backing field; with a
    ''' total of 1000 and 250 already paid it returns 750. The Double difference is converted to
    ''' Decimal on return.
    ''' </summary>
    <ImmediatePostData()> _
    Public ReadOnly Property RemainingAmount As Decimal
        Get
            Return (TotalAmount - PrevPayment)
        End Get
    End Property
    ''' <summary>
    ''' CustomerName and PATIENT_NAME are two independent references to the same customer type, so
    ''' they can point to different records.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CustomerName As tblRMISCustomer
        Get
            Return _customerName
        End Get
        Set(value As tblRMISCustomer)
            SetPropertyValue("CustomerName", _customerName, value)
        End Set
    End Property
    Dim _customerName As tblRMISCustomer

    ''' <summary>
    ''' Read by the AmountToPaidAfterDiscount setter for its rate. Changing the currency alone does
    ''' not recompute LocaAmount; the new rate takes effect only the next time
    ''' AmountToPaidAfterDiscount is set, so the currency should be chosen before the amounts are
    ''' entered.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property tblCurrency As FundAccountingSys.Module.tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(value As FundAccountingSys.Module.tblCurrency)
            SetPropertyValue("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    Dim _tblCurrency As FundAccountingSys.Module.tblCurrency

    <ImmediatePostData()> _
    Public Property CurrencyRate As Double
        Get
            Return _currencyRate
        End Get
        Set(value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property
    Dim _currencyRate As Double

    ''' <summary>
    ''' No setter in this class reacts to a change of TotalAmount; it feeds RemainingAmount and the
    ''' outstanding amount taken when a balance distribution header is assigned.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property TotalAmount As Double
        Get
            Return _TotalAmount
        End Get
        Set(value As Double)
            SetPropertyValue("TotalAmount", _TotalAmount, value)
        End Set
    End Property
    Dim _TotalAmount As Double

    ''' <summary>
    ''' Base of the discount path: the DiscountValue setter subtracts the discount from this value,
    ''' not from TotalAmount.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property LocalTotalAmount As Double
        Get
            Return _LocalTotalAmount
        End Get
        Set(value As Double)
            SetPropertyValue("LocalTotalAmount", _LocalTotalAmount, value)
        End Set
    End Property
    Dim _LocalTotalAmount As Double

    ''' <summary>
    ''' Output of the amount chain; a value set directly here is overwritten the next time
    ''' AmountToPaidAfterDiscount is set on an object that is neither loading nor saving.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property LocaAmount As Double
        Get
            Return _LocaAmount
        End Get
        Set(value As Double)
            SetPropertyValue("LocaAmount", _LocaAmount, value)
        End Set
    End Property
    Dim _LocaAmount As Double

    <ImmediatePostData()> _
    Public Property RevenueName As tblRMISRevenue
        Get
            Return _RevenueName
        End Get
        Set(value As tblRMISRevenue)
            SetPropertyValue("RevenueName", _RevenueName, value)
        End Set
    End Property
    Private _RevenueName As tblRMISRevenue

    <ImmediatePostData()> _
    Public Property SubRevenue As RMISRevenueSub
        Get
            Return _SubRevenue
        End Get
        Set(value As RMISRevenueSub)
            SetPropertyValue("SubRevenue", _SubRevenue, value)
        End Set
    End Property
    Dim _SubRevenue As RMISRevenueSub

    <ImmediatePostData()> _
    Public Property SubSubRevenue As RMISRevenueSubSub
        Get
            Return _SubSubRevenue
        End Get
        Set(value As RMISRevenueSubSub)
            SetPropertyValue("SubSubRevenue", _SubSubRevenue, value)
        End Set
    End Property
    Dim _SubSubRevenue As RMISRevenueSubSub


    ''' <summary>
    ''' Subtracted from TotalAmount both in RemainingAmount and when a balance distribution header
    ''' is assigned.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property PrevPayment As Double
        Get
            Return _PrevPayment
        End Get
        Set(value As Double)
            SetPropertyValue("PrevPayment", _PrevPayment, value)
        End Set
    End Property
    Dim _PrevPayment As Double

    ''' <summary>
    ''' Middle of the amount chain: entered directly, or set by the DiscountValue and
    ''' RMISCustomerBalanceDistributionH setters.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property AmountToPaid As Double
        Get
            Return _AmountToPaid
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("AmountToPaid", _AmountToPaid, Value)

            ' XPO runs setters while filling a loaded object; without this guard the copy below
            ' would replace the stored AmountToPaidAfterDiscount with AmountToPaid on every load.
            If IsLoading = True Then
                Exit Property
            End If
            ' During saving the same guard keeps the save from rewriting dependent amounts.
            If IsSaving = True Then
                Exit Property
            End If
            ' Any earlier value of AmountToPaidAfterDiscount is replaced, and the assignment
            ' continues the chain into LocaAmount. Entering 450 here gives 450 after discount and,
            ' at a rate of 2, a LocaAmount of 900.
            Me.AmountToPaidAfterDiscount = Me.AmountToPaid
        End Set
    End Property
    Private _AmountToPaid As Double

    <ImmediatePostData()> _
    Public Property AmountToPaidAfterDiscount As Double
        Get
            Return _AmountToPaidAfterDiscount
        End Get
        Set(ByVal Value As Double)
            ' The value is stored first so that the conversion below reads the new amount through
            ' the property getter.
            SetPropertyValue("AmountToPaidAfterDiscount", _AmountToPaidAfterDiscount, Value)
            ' Same loading and saving guard as in AmountToPaid, so stored LocaAmount values are
            ' not recomputed with whatever the currency's rate happens to be now.
            If IsLoading = True Then
                Exit Property
            End If
            If IsSaving = True Then
                Exit Property
            End If
            ' Until tblCurrency is set, LocaAmount is left as it is. The rate comes from the
            ' currency's RMISCurrencyRate, not from this line's CurrencyRate field. With 450 after
            ' discount and a rate of 2, LocaAmount becomes 900.
            If Not IsNothing(Me.tblCurrency) Then Me.LocaAmount = Me.AmountToPaidAfterDiscount * Me.tblCurrency.RMISCurrencyRate
        End Set
    End Property
    Private _AmountToPaidAfterDiscount As Double
    ''' <summary>
    ''' Stored as a single character.
    ''' </summary>
    <ImmediatePostData()>
    Public Property TransactionType As Char
        Get
            Return _transactionType
        End Get
        Set(value As Char)
            SetPropertyValue("TransactionType", _transactionType, value)
        End Set
    End Property
    ''' <summary>
    ''' New objects start with 'D'; loaded objects get their stored character in place of this
    ''' initial value.
    ''' </summary>
    Dim _transactionType As Char = "D"c

    <ImmediatePostData()> _
    Public Property NoteNo As Long
        Get
            Return _NoteNo
        End Get
        Set(value As Long)
            SetPropertyValue("NoteNo", _NoteNo, value)
        End Set
    End Property
    Dim _NoteNo As Long

    ''' <summary>
    ''' No Size attribute, so XPO's default string column size applies to this and the other string
    ''' properties here.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property DocumentName As String
        Get
            Return _documentName
        End Get
        Set(value As String)
            SetPropertyValue("DocumentName", _documentName, value)
        End Set
    End Property
    Dim _documentName As String
    <ImmediatePostData()> _
    Public Property DocumentName2 As String
        Get
            Return _documentName2
        End Get
        Set(value As String)
            SetPropertyValue("DocumentName2", _documentName2, value)
        End Set
    End Property
    Dim _documentName2 As String

    <ImmediatePostData()>
    Public Property PaymentMethod As FundAccountingSys.Module.tblPaymentMethod
        Get
            Return _paymentMethod
        End Get
        Set(ByVal value As FundAccountingSys.Module.tblPaymentMethod)
            SetPropertyValue("PaymentMethod", _paymentMethod, value)
        End Set
    End Property
    Dim _paymentMethod As FundAccountingSys.Module.tblPaymentMethod

    <ImmediatePostData()> _
    Public Property AccountNo As Long
        Get
            Return _accountNo
        End Get
        Set(value As Long)
            SetPropertyValue("AccountNo", _accountNo, value)
        End Set
    End Property
    Dim _accountNo As Long

    <ImmediatePostData()> _
    Public Property AgreementNo As RMIS_AGREEMENTS
        Get
            Return _AgreementNo
        End Get
        Set(value As RMIS_AGREEMENTS)
            SetPropertyValue("AgreementNo", _AgreementNo, value)
        End Set
    End Property
    Dim _AgreementNo As RMIS_AGREEMENTS

    <ImmediatePostData()> _
    Public Property Account As FundAccountingSys.Module.tblAccount
        Get
            Return _account
        End Get
        Set(value As FundAccountingSys.Module.tblAccount)
            SetPropertyValue("Account", _account, value)
        End Set
    End Property
    Dim _account As FundAccountingSys.Module.tblAccount

    ''' <summary>
    ''' Typed as the base BasicDefinitionObject, so any persistent subtype of it can be assigned.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property SubAccount As FundAccountingSys.Module.BasicDefinitionObject
        Get
            Return fSubAccount
        End Get
        Set(value As FundAccountingSys.Module.BasicDefinitionObject)
            SetPropertyValue("SubAccount", fSubAccount, value)
        End Set
    End Property
    Private fSubAccount As FundAccountingSys.Module.BasicDefinitionObject

    <ImmediatePostData()> _
    Public Property Fund As FundAccountingSys.Module.tblFund
        Get
            Return _fund
        End Get
        Set(value As FundAccountingSys.Module.tblFund)
            SetPropertyValue("Fund", _fund, value)
        End Set
    End Property
    Dim _fund As FundAccountingSys.Module.tblFund

    <ImmediatePostData()> _
    Public Property FundSource As FundAccountingSys.Module.tblFundSource
        Get
            Return _fundSource
        End Get
        Set(value As FundAccountingSys.Module.tblFundSource)
            SetPropertyValue("FundSource", _fundSource, value)
        End Set
    End Property
    Dim _fundSource As FundAccountingSys.Module.tblFundSource

    <ImmediatePostData()> _
    Public Property Activity As FundAccountingSys.Module.tblActivity
        Get
            Return _activity
        End Get
        Set(value As FundAccountingSys.Module.tblActivity)
            SetPropertyValue("Activity", _activity, value)
        End Set
    End Property
    Dim _activity As FundAccountingSys.Module.tblActivity

    <ImmediatePostData()> _
    Public Property BankAccount As FundAccountingSys.Module.tblBankSubAccount
        Get
            Return _BankAccount
        End Get
        Set(value As FundAccountingSys.Module.tblBankSubAccount)
            SetPropertyValue("BankAccount", _BankAccount, value)
        End Set
    End Property
    Dim _BankAccount As FundAccountingSys.Module.tblBankSubAccount

    <ImmediatePostData()> _
    Public Property CAREBILLNO As Long
        Get
            Return _CAREBILLNO
        End Get
        Set(value As Long)
            SetPropertyValue("CAREBILLNO", _CAREBILLNO, value)
        End Set
    End Property
    Dim _CAREBILLNO As Long

    <ImmediatePostData()> _
    Public Property PATIENT_NAME As tblRMISCustomer
        Get
            Return _PATIENT_NAME
        End Get
        Set(value As tblRMISCustomer)
            SetPropertyValue("PATIENT_NAME", _PATIENT_NAME, value)
        End Set
    End Property
    Dim _PATIENT_NAME As tblRMISCustomer

    <ImmediatePostData()> _
    Public Property Invoice_Type As InvoiceType
        Get
            Return fInvoice_Type
        End Get
        Set(value As InvoiceType)
            SetPropertyValue("Invoice_Type", fInvoice_Type, value)
        End Set
    End Property
    Private fInvoice_Type As InvoiceType

    <ImmediatePostData()> _
    Public Property AcceptNo As Long
        Get
            Return fAcceptNo
        End Get
        Set(value As Long)
            SetPropertyValue("AcceptNo", fAcceptNo, value)
        End Set
    End Property
    Private fAcceptNo As Long
    <ImmediatePostData()> _
    Public Property VoucherType As ReceiptVoucherType
        Get
            Return fVoucherType
        End Get
        Set(value As ReceiptVoucherType)
            SetPropertyValue("VoucherType", fVoucherType, value)
        End Set
    End Property
    Private fVoucherType As ReceiptVoucherType


    <ImmediatePostData()> _
    Public Property CheckDate As Date
        Get
            Return _checkDate
        End Get
        Set(value As Date)
            SetPropertyValue("CheckDate", _checkDate, value)
        End Set
    End Property
    Dim _checkDate As Date

    <ImmediatePostData()> _
    Public Property CheckNo As Long
        Get
            Return _checkNo
        End Get
        Set(value As Long)
            SetPropertyValue("CheckNo", _checkNo, value)
        End Set
    End Property
    Dim _checkNo As Long

    <ImmediatePostData()> _
    Public Property BankNo As FundAccountingSys.Module.tblBank
        Get
            Return _bankNo
        End Get
        Set(value As FundAccountingSys.Module.tblBank)
            SetPropertyValue("BankNo", _bankNo, value)
        End Set
    End Property
    Dim _bankNo As FundAccountingSys.Module.tblBank

    <ImmediatePostData()> _
    Public Property BankName As String
        Get
            Return _bankName
        End Get
        Set(value As String)
            SetPropertyValue("BankName", _bankName, value)
        End Set
    End Property
    Dim _bankName As String

    <ImmediatePostData()> _
    Public Property BankBranch As FundAccountingSys.Module.tblBankBranch
        Get
            Return _bankBranch
        End Get
        Set(value As FundAccountingSys.Module.tblBankBranch)
            SetPropertyValue("BankBranch", _bankBranch, value)
        End Set
    End Property
    Dim _bankBranch As FundAccountingSys.Module.tblBankBranch

    <ImmediatePostData()> _
    Public Property Discount_Type As RMIS_DISCOUNT_TYPES
        Get
            Return _discount_Type
        End Get
        Set(ByVal value As RMIS_DISCOUNT_TYPES)
            SetPropertyValue("Discount_Type", _discount_Type, value)
        End Set
    End Property
    Dim _discount_Type As RMIS_DISCOUNT_TYPES
    ''' <summary>
    ''' Start of the discount path. With LocalTotalAmount 500 and a discount of 50, AmountToPaid
    ''' becomes 450, AmountToPaidAfterDiscount becomes 450, and LocaAmount becomes 450 times the
    ''' currency's rate.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property DiscountValue As Double
        Get
            Return _discountValue
        End Get
        Set(value As Double)
            SetPropertyValue("DiscountValue", _discountValue, value)
            ' Skipping while loading keeps the stored AmountToPaid from being recomputed out of
            ' the stored discount.
            If IsLoading = True Then
                Exit Property
            End If

            If IsSaving = True Then
                Exit Property
            End If
            ' No bound is applied to the result: a discount of 600 on a LocalTotalAmount of 500
            ' sets AmountToPaid to -100 and carries that through the chain.
            Me.AmountToPaid = Me.LocalTotalAmount - Me.DiscountValue
        End Set
    End Property
    Dim _discountValue As Double

    ''' <summary>
    ''' Many side of the association with tblRMISDebitNoteH; the association name must match the one
    ''' used on the other end, and the string passed to GetCollection must equal this property's
    ''' name for XPO to find the member.
    ''' </summary>
    <Association("RMISDBDetails-tblRMISDebitNoteHs")> _
    <ImmediatePostData()>
    Public ReadOnly Property tblRMISDebitNoteHs As XPCollection(Of tblRMISDebitNoteH)
        Get
            Return GetCollection(Of tblRMISDebitNoteH)("tblRMISDebitNoteHs")
        End Get
    End Property

    ''' <summary>
    ''' Reference end of the association; assigning a header adds this record to that header's
    ''' collection and clearing it removes it, which XPO handles in memory.
    ''' </summary>
    <Association("RMISDBDetails-RMISCancellationNoteH")> _
    <ImmediatePostData()>
    Public Property RMISCancellationNoteH As RMISCancellationNoteH
        Get
            Return _rMISCancellationNoteH
        End Get
        Set(value As RMISCancellationNoteH)
            SetPropertyValue("RMISCancellationNoteH", _rMISCancellationNoteH, value)
        End Set
    End Property
    Dim _rMISCancellationNoteH As RMISCancellationNoteH

    <Association("RMISDBDetails-tblRMISRequests")> _
    <ImmediatePostData()>
    Public Property tblRMISRequests As tblRMISRequests
        Get
            Return _tblRMISRequests
        End Get
        Set(value As tblRMISRequests)
            SetPropertyValue("tblRMISRequests", _tblRMISRequests, value)
        End Set
    End Property
    Dim _tblRMISRequests As tblRMISRequests

    ''' <summary>
    ''' Association collection loaded by XPO on first access; adding or removing items here updates
    ''' the matching reference on each credit note header.
    ''' </summary>
    <Association("RMISDBDetails-tblRMISCreditNoteHs")> _
    <ImmediatePostData()>
    Public ReadOnly Property tblRMISCreditNoteHs As XPCollection(Of tblRMISCreditNoteH)
        Get
            Return GetCollection(Of tblRMISCreditNoteH)("tblRMISCreditNoteHs")
        End Get
    End Property

    ''' <summary>
    ''' Same association collection pattern as the credit notes, for receipt voucher headers.
    ''' </summary>
    <Association("RMISDBDetails-RMISReceiptVoucherHs")> _
    <ImmediatePostData()>
    Public ReadOnly Property RMISReceiptVoucherHs As XPCollection(Of RMISReceiptVoucherH)
        Get
            Return GetCollection(Of RMISReceiptVoucherH)("RMISReceiptVoucherHs")
        End Get
    End Property

    <ImmediatePostData()>
    Public Property Remarks As String
        Get
            Return _Remarks
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Remarks", _Remarks, value)
        End Set
    End Property
    Dim _Remarks As String


    <ImmediatePostData()> _
    Public Property CRDate As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("CRDate", _cRDate, Value)
        End Set
    End Property
    Dim _cRDate As DateTime
    ''' <summary>
    ''' CRUser and LUUser hold references to XAF security user records, stored as their keys.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property CRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("CRUser", _cRUser, value)
        End Set
    End Property
    Dim _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser

    <ImmediatePostData()> _
    Public Property LUDate As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal Value As DateTime)
            SetPropertyValue("LUDate", _lUDate, Value)
        End Set
    End Property
    Dim _lUDate As DateTime
    <ImmediatePostData()> _
    Public Property LUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(value As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
            SetPropertyValue("LUUser", _lUUser, value)
        End Set
    End Property
    Dim _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    ''' <summary>
    ''' Assigning a header starts the amount chain from the outstanding balance rather than from a
    ''' discount.
    ''' </summary>
    <Association("RMISDBDetails-RMISCustomerBalanceDistributionH")> _
    <ImmediatePostData()>
    Public Property RMISCustomerBalanceDistributionH As RMISCustomerBalanceDistributionH
        Get
            Return _rMISCustomerBalanceDistributionH
        End Get
        Set(value As RMISCustomerBalanceDistributionH)
            SetPropertyValue("RMISCustomerBalanceDistributionH", _rMISCustomerBalanceDistributionH, value)
            ' Same guard as the other chain setters, so loading a record with a stored header does
            ' not reset AmountToPaid.
            If IsLoading = True Then
                Exit Property
            End If

            If IsSaving = True Then
                Exit Property
            End If
            ' Only a non-null header triggers the recalculation; clearing the header leaves all
            ' amounts as they were. With TotalAmount 1000 and PrevPayment 250, AmountToPaid
            ' becomes 750 and that value flows into AmountToPaidAfterDiscount and LocaAmount. This
            ' path uses TotalAmount and ignores DiscountValue, unlike the discount path.
            If Not IsNothing(value) Then
                Me.AmountToPaid = (Me.TotalAmount - Me.PrevPayment)
            Else
            End If
        End Set
    End Property
    Dim _rMISCustomerBalanceDistributionH As RMISCustomerBalanceDistributionH

    <ImmediatePostData()> _
    Public Property FundJVoucherNo As Long
        Get
            Return fFundJVoucherNo
        End Get
        Set(value As Long)
            SetPropertyValue("FundJVoucherNo", fFundJVoucherNo, value)
        End Set
    End Property
    Private fFundJVoucherNo As Long

    <ImmediatePostData()> _
    Public Property FundRNoteNo As Long
        Get
            Return fFundRNoteNo
        End Get
        Set(value As Long)
            SetPropertyValue("FundRNoteNo", fFundRNoteNo, value)
        End Set
    End Property
    Private fFundRNoteNo As Long
    <ImmediatePostData()> _
    Public Property RevenueTotalValue As Double
        Get
            Return _RevenueTotalValue
        End Get
        Set(value As Double)
            SetPropertyValue("RevenueTotalValue", _RevenueTotalValue, value)
        End Set
    End Property
    Dim _RevenueTotalValue As Double

    <ImmediatePostData()> _
    Public Property PatientTotalValue As Double
        Get
            Return _PatientTotalValue
        End Get
        Set(value As Double)
            SetPropertyValue("PatientTotalValue", _PatientTotalValue, value)
        End Set
    End Property
    Dim _PatientTotalValue As Double
    ''' <summary>
    ''' Plain reference with no Association, so no collection of details is kept on the ownership
    ''' transfer side.
    ''' </summary>
    <ImmediatePostData()> _
    Public Property TranferOwnerShip As RMISTransferOwnerShip
        Get
            Return _TranferOwnerShip
        End Get
        Set(value As RMISTransferOwnerShip)
            SetPropertyValue("TranferOwnerShip", _TranferOwnerShip, value)
        End Set
    End Property
    Dim _TranferOwnerShip As RMISTransferOwnerShip
    <ImmediatePostData()> _
    Public Property AdmissionDate As Date
        Get
            Return _AdmissionDate
        End Get
        Set(value As Date)
            SetPropertyValue("AdmissionDate", _AdmissionDate, value)
        End Set
    End Property
    Dim _AdmissionDate As Date
    <ImmediatePostData()> _
    Public Property DisCahrgeDate As Date
        Get
            Return _DisCahrgeDate
        End Get
        Set(value As Date)
            SetPropertyValue("DisCahrgeDate", _DisCahrgeDate, value)
        End Set
    End Property
    Dim _DisCahrgeDate As Date
    <ImmediatePostData()> _
    Public Property RTSerialNo As Long
        Get
            Return _RTSerialNo
        End Get
        Set(value As Long)
            SetPropertyValue("RTSerialNo", _RTSerialNo, value)
        End Set
    End Property
    Dim _RTSerialNo As Long
    <ImmediatePostData()>
    Public Property Reference As Long
        Get
            Return fReference
        End Get
        Set(value As Long)
            SetPropertyValue("Reference", fReference, value)
        End Set
    End Property
    Private fReference As Long

End Class
