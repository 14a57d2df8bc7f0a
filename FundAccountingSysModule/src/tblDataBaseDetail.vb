' Stores one voucher detail line as an XPO object: the account and its analysis references, stored
' native and foreign name strings, document numbers and dates, and amounts in transaction and
' local currency. Stored properties write through SetPropertyValue. Debit, Credit, DebitLocal and
' CreditLocal are recalculated on every read from TransactionType with Amount or localAmount. The
' line joins a tblCheques object and a tblPaymentH collection through named associations, loads
' its audit trail lazily, and has Delete disabled. A second class, tblNoteHeader, holds only a
' collection of FileAttachement objects.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl


''' <summary>
''' The rule targets the Delete action and sets Enabled to False with no Criteria. XAF therefore
''' disables deletion of these lines in every view of this class, whatever the line holds.
''' </summary>
<Appearance("DisAbledDeleteObject", AppearanceItemType:="Action", TargetItems:="Delete", Enabled:=False, Priority:=0)> _
   <DefaultClassOptions> _
Public Class tblDataBaseDetail
    Inherits DevExpress.Persistent.BaseImpl.BaseObject

    Dim _IsHeader As Boolean
    Dim _automatic As Boolean
    Dim _applied As Boolean
    Dim _treated As Boolean
    Dim _tblCheques As tblCheques
    ''' <summary>
    ''' The declared type is the base BasicDefinitionObject, so any object derived from it can be
    ''' stored here, not one fixed definition table.
    ''' </summary>
    Dim _AccountRef As BasicDefinitionObject
    Dim _AccountRefNativeName As String
    Dim _AccountRefForigenName As String
    ''' <summary>
    ''' Starts as 'D', so a newly created line reads as a debit: Debit returns Amount and Credit
    ''' returns 0 until TransactionType changes. Only 'C' and 'D' are matched by the four
    ''' debit/credit getters. Any other character makes all four return 0.
    ''' </summary>
    Dim _transactionType As Char = "D"c
    Dim _supplierID As tblSupplier
    Dim _employeeID As tblEmployee
    Dim _accountID As tblAccount
    Dim _fundSourceID As tblFundSource
    Dim _activityID As tblActivity
    Dim _costCenterID As tblCostCenter
    Dim _projectID As tblProject
    Dim _sectorID As tblSector
    Dim _currencyID As tblCurrency
    Dim _bankID As tblBank
    Dim _fundID As tblFund
    Dim _bVoucherType As tblBVoucherType
    Dim _jVoucherType As tblJVoucherType
    Dim _invoiceCurrency As tblCurrency
    Dim _paymentMethod As tblPaymentMethod
    ''' <summary>
    ''' This and the other Long reference numbers below stay 0 until assigned. The class checks no
    ''' ranges, so zero or negative numbers are stored as given.
    ''' </summary>
    Dim _vehicleNo As Long
    Dim _priceAverage As Double
    Dim _quantity As Double
    ''' <summary>
    ''' Backing fields for the derived Credit and CreditLocal. Their getters overwrite them on every
    ''' read, so after a read they always agree with TransactionType.
    ''' </summary>
    Dim _credit, _creditlocal As Double
    Dim _debit, _debitLocal As Double
    Dim _itemNo As Long
    Dim _goodsDeliveryNo As Long
    Dim _oppositeVoucherNo As Long
    Dim _paymentVoucherNo As Long
    Dim _invoiceEQUAmount As Double
    Dim _invoiceAmount As Double
    Dim _currencyRate As Double
    Dim _storeNoteNumber As Long
    Dim _councilNo As Long
    Dim _lOANumber As Long
    Dim _manualRef As String
    Dim _invoiceNumber As Long
    Dim _purchaseReqNumber As Long
    Dim _bankBranchNo As Long
    Dim _supplierBankNO As Long
    Dim _transferNo As Long
    Dim _chequeNo As Long
    Dim _chequeRef As Long
    ''' <summary>
    ''' This and the other Date fields hold Date.MinValue, the VB default for Date, until something
    ''' assigns them. Code that compares or sorts these dates must allow for that value.
    ''' </summary>
    Dim _aduitingDate As Date
    Dim _localAmount As Double
    Dim _amount As Double
    Dim _serialNo As Long
    Dim _goodsDeliveryDate As Date
    Dim _oppositeVoucherDate As Date
    Dim _storeNoteDate As Date
    Dim _councilDate As Date
    Dim _lOADate As Date
    Dim _purchaseReqDate As Date
    Dim _invoiceDate As Date
    Dim _chequeTransferDate As Date
    Dim _transDate As Date
    Dim _postingDate As Date
    Dim _preperatingDate As Date
    Dim _needReason As String
    Dim _lineDescription As String
    Dim _shortDescription As String
    Dim _description As String
    Dim _chequeSource As String
    Dim _bankBranchName As String
    Dim _bankBranchForigenName As String
    Dim _bankName As String
    Dim _bankForigenName As String
    Dim _posterName As String
    Dim _posterForigenName As String
    Dim _auditerName As String
    Dim _auditerForigenName As String
    Dim _preparatorName As String
    Dim _preparatorForigenName As String
    Dim _payerName As String
    Dim _payerForigenName As String
    Dim _employeeName As String
    Dim _employeeForigenName As String
    Dim _currencyName As String
    Dim _currencyForigenName As String
    Dim _accountName As String
    Dim _accountForigenName As String
    Dim _sectorName As String
    Dim _sectorForigenName As String
    Dim _projectName As String
    Dim _projectForigenName As String
    Dim _costCenterName As String
    Dim _costCenterForigenName As String
    Dim _activityName As String
    Dim _activityForigenName As String
    Dim _fundSourceName As String
    Dim _fundSourceForigenName As String
    Dim _fundName As String
    Dim _fundForigenName As String
    Dim _transTypeofBankVoucher As String
    Dim _voucherName As String
    Dim _voucherForigenName As String
    Dim _AssetID As tblAsset
    Dim _IsDownPayment As Boolean
    Dim _IsInverted As Boolean


    ''' <summary>
    ''' XPO creates and loads instances through this session constructor. The line belongs to that
    ''' Session and is saved or rolled back with it.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub


    ''' <summary>
    ''' The first argument to SetPropertyValue is the name used in the change notification. It must
    ''' match the property name exactly here and in every setter below, or bound views and listeners
    ''' react to the wrong member.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Each ...Name property in this class has a ...ForigenName twin. Both are plain strings,
    ''' Nothing until assigned, with no length or content check.
    ''' </summary>
    Public Property VoucherName() As String
        Get
            Return _voucherName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherName", _voucherName, value)
        End Set
    End Property
    Public Property VoucherForigenName() As String
        Get
            Return _voucherForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherForigenName", _voucherForigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' BVoucherType and JVoucherType are independent references. A line may carry either, both or
    ''' neither, and nothing here enforces a choice.
    ''' </summary>
    Public Property BVoucherType() As tblBVoucherType
        Get
            Return _bVoucherType
        End Get
        Set(ByVal value As tblBVoucherType)
            SetPropertyValue("BVoucherType", _bVoucherType, value)
        End Set
    End Property

    Public Property JVoucherType() As tblJVoucherType
        Get
            Return _jVoucherType
        End Get
        Set(ByVal value As tblJVoucherType)
            SetPropertyValue("JVoucherType", _jVoucherType, value)
        End Set
    End Property


    ''' <summary>
    ''' A free string kept apart from the Char TransactionType. The debit and credit getters read
    ''' only TransactionType, so this value never affects Debit or Credit.
    ''' </summary>
    Public Property TransTypeofBankVoucher() As String
        Get
            Return _transTypeofBankVoucher
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TransTypeofBankVoucher", _transTypeofBankVoucher, value)
        End Set
    End Property

    ''' <summary>
    ''' FundName and the other name strings are stored values. Nothing in this class derives them
    ''' from FundID or the other matching ID references, so whoever fills the line must set them,
    ''' and changing an ID leaves the old names in place.
    ''' </summary>
    Public Property FundName() As String
        Get
            Return _fundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundName", _fundName, value)
        End Set
    End Property

    Public Property FundForigenName() As String
        Get
            Return _fundForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundForigenName", _fundForigenName, value)
        End Set
    End Property

    Public Property FundSourceName() As String
        Get
            Return _fundSourceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundSourceName", _fundSourceName, value)
        End Set
    End Property

    Public Property FundSourceForigenName() As String
        Get
            Return _fundSourceForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundSourceForigenName", _fundSourceForigenName, value)
        End Set
    End Property


    Public Property ActivityName() As String
        Get
            Return _activityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ActivityName", _activityName, value)
        End Set
    End Property

    Public Property ActivityForigenName() As String
        Get
            Return _activityForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ActivityForigenName", _activityForigenName, value)
        End Set
    End Property


    Public Property CostCenterName() As String
        Get
            Return _costCenterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterName", _costCenterName, value)
        End Set
    End Property

    Public Property CostCenterForigenName() As String
        Get
            Return _costCenterForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterForigenName", _costCenterForigenName, value)
        End Set
    End Property

    Public Property ProjectName() As String
        Get
            Return _projectName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProjectName", _projectName, value)
        End Set
    End Property

    Public Property ProjectForigenName() As String
        Get
            Return _projectForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProjectForigenName", _projectForigenName, value)
        End Set
    End Property

    Public Property SectorName() As String
        Get
            Return _sectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SectorName", _sectorName, value)
        End Set
    End Property

    Public Property SectorForigenName() As String
        Get
            Return _sectorForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SectorForigenName", _sectorForigenName, value)
        End Set
    End Property

    Public Property AccountName() As String
        Get
            Return _accountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountName", _accountName, value)
        End Set
    End Property

    Public Property AccountForigenName() As String
        Get
            Return _accountForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountForigenName", _accountForigenName, value)
        End Set
    End Property


    ''' <summary>
    ''' Read by the Debit, Credit, DebitLocal and CreditLocal getters. Setting it raises a
    ''' notification only for TransactionType, not for those four derived values, although each
    ''' returns its new result on its next read.
    ''' </summary>
    Public Property TransactionType() As Char
        Get
            Return _transactionType
        End Get
        Set(ByVal value As Char)
            SetPropertyValue("TransactionType", _transactionType, value)
        End Set
    End Property


    ''' <summary>
    ''' Source value for Debit and Credit. For example, Amount = 250 with TransactionType 'C' makes
    ''' Credit return 250 and Debit return 0. Switching TransactionType to 'D' swaps them without
    ''' touching Amount.
    ''' </summary>
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property

    Public Property CurrencyName() As String
        Get
            Return _currencyName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrencyName", _currencyName, value)
        End Set
    End Property

    Public Property CurrencyForigenName() As String
        Get
            Return _currencyForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CurrencyForigenName", _currencyForigenName, value)
        End Set
    End Property

    ''' <summary>
    ''' The lowercase name is also the notification name passed below, so both must change together.
    ''' It feeds DebitLocal and CreditLocal. Nothing here computes it from Amount and CurrencyRate,
    ''' so it holds whatever the caller stored.
    ''' </summary>
    Public Property localAmount() As Double
        Get
            Return _localAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("localAmount", _localAmount, value)
        End Set
    End Property

    Public Property EmployeeName() As String
        Get
            Return _employeeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeName", _employeeName, value)
        End Set
    End Property

    Public Property EmployeeForigenName() As String
        Get
            Return _employeeForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeForigenName", _employeeForigenName, value)
        End Set
    End Property

    Public Property PayerName() As String
        Get
            Return _payerName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PayerName", _payerName, value)
        End Set
    End Property

    Public Property PayerForigenName() As String
        Get
            Return _payerForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PayerForigenName", _payerForigenName, value)
        End Set
    End Property

    Public Property PreparatorName() As String
        Get
            Return _preparatorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PreparatorName", _preparatorName, value)
        End Set
    End Property

    Public Property PreparatorForigenName() As String
        Get
            Return _preparatorForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PreparatorForigenName", _preparatorForigenName, value)
        End Set
    End Property


    Public Property PreperatingDate() As Date
        Get
            Return _preperatingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PreperatingDate", _preperatingDate, value)
        End Set
    End Property

    Public Property AuditerName() As String
        Get
            Return _auditerName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AuditerName", _auditerName, value)
        End Set
    End Property

    Public Property AuditerForigenName() As String
        Get
            Return _auditerForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AuditerForigenName", _auditerForigenName, value)
        End Set
    End Property


    Public Property AduitingDate() As Date
        Get
            Return _aduitingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AduitingDate", _aduitingDate, value)
        End Set
    End Property

    Public Property PosterName() As String
        Get
            Return _posterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PosterName", _posterName, value)
        End Set
    End Property

    Public Property PosterForigenName() As String
        Get
            Return _posterForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PosterForigenName", _posterForigenName, value)
        End Set
    End Property


    Public Property PostingDate() As Date
        Get
            Return _postingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PostingDate", _postingDate, value)
        End Set
    End Property

    Public Property TransDate() As Date
        Get
            Return _transDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransDate", _transDate, value)
        End Set
    End Property

    Public Property PaymentMethod() As tblPaymentMethod
        Get
            Return _paymentMethod
        End Get
        Set(ByVal value As tblPaymentMethod)
            SetPropertyValue("PaymentMethod", _paymentMethod, value)
        End Set
    End Property

    ''' <summary>
    ''' ChequeRef and ChequeNo are stored numbers, separate from the tblCheques association further
    ''' down. Assigning one does not update the other.
    ''' </summary>
    Public Property ChequeRef() As Long
        Get
            Return _chequeRef
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeRef", _chequeRef, value)
        End Set
    End Property

    Public Property ChequeNo() As Long
        Get
            Return _chequeNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ChequeNo", _chequeNo, value)
        End Set
    End Property

    Public Property TransferNo() As Long
        Get
            Return _transferNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("TransferNo", _transferNo, value)
        End Set
    End Property

    Public Property ChequeTransferDate() As Date
        Get
            Return _chequeTransferDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ChequeTransferDate", _chequeTransferDate, value)
        End Set
    End Property

    Public Property SupplierBankNO() As Long
        Get
            Return _supplierBankNO
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SupplierBankNO", _supplierBankNO, value)
        End Set
    End Property

    Public Property BankForigenName() As String
        Get
            Return _bankForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankForigenName", _bankForigenName, value)
        End Set
    End Property

    Public Property BankBranchNo() As Long
        Get
            Return _bankBranchNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("BankBranchNo", _bankBranchNo, value)
        End Set
    End Property

    Public Property BankBranchName() As String
        Get
            Return _bankBranchName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankBranchName", _bankBranchName, value)
        End Set
    End Property

    Public Property BankBranchForigenName() As String
        Get
            Return _bankBranchForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankBranchForigenName", _bankBranchForigenName, value)
        End Set
    End Property

    Public Property BankName() As String
        Get
            Return _bankName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankName", _bankName, value)
        End Set
    End Property

    Public Property ChequeSource() As String
        Get
            Return _chequeSource
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChequeSource", _chequeSource, value)
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property


    Public Property InvoiceNumber() As Long
        Get
            Return _invoiceNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("InvoiceNumber", _invoiceNumber, value)
        End Set
    End Property

    Public Property PurchaseReqNumber() As Long
        Get
            Return _purchaseReqNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PurchaseReqNumber", _purchaseReqNumber, value)
        End Set
    End Property

    Public Property LOANumber() As Long
        Get
            Return _lOANumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("LOANumber", _lOANumber, value)
        End Set
    End Property

    Public Property CouncilNo() As Long
        Get
            Return _councilNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("CouncilNo", _councilNo, value)
        End Set
    End Property

    Public Property StoreNoteNumber() As Long
        Get
            Return _storeNoteNumber
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("StoreNoteNumber", _storeNoteNumber, value)
        End Set
    End Property


    Public Property InvoiceDate() As Date
        Get
            Return _invoiceDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("InvoiceDate", _invoiceDate, value)
        End Set
    End Property

    Public Property PurchaseReqDate() As Date
        Get
            Return _purchaseReqDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PurchaseReqDate", _purchaseReqDate, value)
        End Set
    End Property

    Public Property LOADate() As Date
        Get
            Return _lOADate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("LOADate", _lOADate, value)
        End Set
    End Property

    Public Property CouncilDate() As Date
        Get
            Return _councilDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("CouncilDate", _councilDate, value)
        End Set
    End Property

    Public Property StoreNoteDate() As Date
        Get
            Return _storeNoteDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StoreNoteDate", _storeNoteDate, value)
        End Set
    End Property

    ''' <summary>
    ''' InvoiceCurrency is a reference separate from CurrencyID. InvoiceEQUAmount, below, is stored
    ''' as given and is not calculated here from InvoiceAmount and CurrencyRate.
    ''' </summary>
    Public Property InvoiceCurrency() As tblCurrency
        Get
            Return _invoiceCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("InvoiceCurrency", _invoiceCurrency, value)
        End Set
    End Property

    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property


    Public Property InvoiceAmount() As Double
        Get
            Return _invoiceAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("InvoiceAmount", _invoiceAmount, value)
        End Set
    End Property

    Public Property InvoiceEQUAmount() As Double
        Get
            Return _invoiceEQUAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("InvoiceEQUAmount", _invoiceEQUAmount, value)
        End Set
    End Property

    Public Property PaymentVoucherNo() As Long
        Get
            Return _paymentVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("PaymentVoucherNo", _paymentVoucherNo, value)
        End Set
    End Property

    Public Property OppositeVoucherNo() As Long
        Get
            Return _oppositeVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("OppositeVoucherNo", _oppositeVoucherNo, value)
        End Set
    End Property

    Public Property OppositeVoucherDate() As Date
        Get
            Return _oppositeVoucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("OppositeVoucherDate", _oppositeVoucherDate, value)
        End Set
    End Property


    Public Property GoodsDeliveryNo() As Long
        Get
            Return _goodsDeliveryNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("GoodsDeliveryNo", _goodsDeliveryNo, Value)
        End Set
    End Property

    Public Property GoodsDeliveryDate() As Date
        Get
            Return _goodsDeliveryDate
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("GoodsDeliveryDate", _goodsDeliveryDate, Value)
        End Set
    End Property


    Public Property ItemNo() As Long
        Get
            Return _itemNo
        End Get
        Set(ByVal Value As Long)
            SetPropertyValue("ItemNo", _itemNo, Value)
        End Set
    End Property

    ''' <summary>
    ''' Quantity and PriceAverage are independent stored doubles. Amount is not derived from them in
    ''' this class.
    ''' </summary>
    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Quantity", _quantity, value)
        End Set
    End Property


    ''' <summary>
    ''' The getter ignores what was stored and rebuilds the value from TransactionType and Amount.
    ''' It writes the result back into _credit before returning it, so field and result match after
    ''' each read.
    ''' </summary>
    Public Property Credit() As Double
        Get

            ' The Char is compared with the one-letter string "C" under VB string comparison
            ' rules.
            If TransactionType = "C" Then

                _credit = Amount

                Return _credit

            Else

                _credit = 0

            End If

            ' Reached only for non-credit lines, and always returns 0 there. For example,
            ' TransactionType 'D' with Amount 250 gives Credit 0.
            Return _credit

        End Get
        Set(ByVal value As Double)

            ' A value assigned here raises a change notification, but the next read of Credit
            ' replaces it with the value derived from TransactionType and Amount.
            SetPropertyValue("Credit", _credit, value)

        End Set
    End Property


    ''' <summary>
    ''' Mirrors Credit but uses localAmount. For example, TransactionType 'C' with localAmount 1000
    ''' returns 1000. Any other type returns 0, and the field is overwritten on each read.
    ''' </summary>
    Public Property CreditLocal() As Double
        Get
            If TransactionType = "C" Then

                _creditlocal = (localAmount)

                Return _creditlocal

            Else

                _creditlocal = 0

            End If

            Return _creditlocal

        End Get
        Set(ByVal value As Double)

            SetPropertyValue("CreditLocal", _creditlocal, value)

        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on every read. It returns Amount when TransactionType is 'D' and 0 otherwise, and
    ''' stores that result in _debit. Any value set through the setter lasts only until the next
    ''' read.
    ''' </summary>
    Public Property Debit() As Double
        Get

            If TransactionType = "D" Then

                _debit = Amount

                Return _debit

            Else

                _debit = 0

            End If

            Return _debit

        End Get
        Set(ByVal value As Double)

            SetPropertyValue("Debit", _debit, value)

        End Set
    End Property


    ''' <summary>
    ''' Debit counterpart of CreditLocal. For example, TransactionType 'D' with localAmount 1000
    ''' gives 1000 here and 0 from CreditLocal.
    ''' </summary>
    Public Property DebitLocal() As Double
        Get

            If TransactionType = "D" Then

                ' Multiplying by 1 leaves localAmount unchanged, so debit lines return localAmount
                ' exactly.
                _debitLocal = (1 * (localAmount))

                Return _debitLocal

            Else

                _debitLocal = 0

            End If

            Return _debitLocal

        End Get
        Set(ByVal value As Double)

            SetPropertyValue("DebitLocal", _debitLocal, value)

        End Set
    End Property

    Public Property PriceAverage() As Double
        Get
            Return _priceAverage
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("PriceAverage", _priceAverage, value)
        End Set
    End Property

    Public Property NeedReason() As String
        Get
            Return _needReason
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("NeedReason", _needReason, Value)
        End Set
    End Property


    Public Property VehicleNo() As Long
        Get
            Return _vehicleNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("VehicleNo", _vehicleNo, value)
        End Set
    End Property

    Public Property FundID() As tblFund
        Get
            Return _fundID
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("FundID", _fundID, value)
        End Set
    End Property

    Public Property BankID() As tblBank
        Get
            Return _bankID
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue("BankID", _bankID, value)
        End Set
    End Property

    Public Property CurrencyID() As tblCurrency
        Get
            Return _currencyID
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue("CurrencyID", _currencyID, value)
        End Set
    End Property

    Public Property SectorID() As tblSector
        Get
            Return _sectorID
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("SectorID", _sectorID, value)
        End Set
    End Property

    Public Property AssetID() As tblAsset
        Get
            Return _AssetID
        End Get
        Set(ByVal value As tblAsset)
            SetPropertyValue("AssetID", _AssetID, value)
        End Set
    End Property


    Public Property ProjectID() As tblProject
        Get
            Return _projectID
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("ProjectID", _projectID, value)
        End Set
    End Property

    Public Property CostCenterID() As tblCostCenter
        Get
            Return _costCenterID
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("CostCenterID", _costCenterID, value)
        End Set
    End Property

    Public Property ActivityID() As tblActivity
        Get
            Return _activityID
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("ActivityID", _activityID, value)
        End Set
    End Property

    Public Property FundSourceID() As tblFundSource
        Get
            Return _fundSourceID
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue("FundSourceID", _fundSourceID, value)
        End Set
    End Property

    ''' <summary>
    ''' Makes the XAF lookup editor list every account with a search box, not a filtered subset.
    ''' </summary>
    <LookupEditorMode(DevExpress.Persistent.Base.LookupEditorMode.AllItemsWithSearch)> _
  Public Property AccountID() As tblAccount
        Get
            Return _accountID
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue("AccountID", _accountID, value)
        End Set
    End Property


    Public Property EmployeeID() As tblEmployee
        Get
            Return _employeeID
        End Get
        Set(ByVal value As tblEmployee)
            SetPropertyValue("EmployeeID", _employeeID, value)
        End Set
    End Property

    Public Property SupplierID() As tblSupplier
        Get
            Return _supplierID
        End Get
        Set(ByVal value As tblSupplier)
            SetPropertyValue("SupplierID", _supplierID, value)
        End Set
    End Property


    ''' <summary>
    ''' Reference to any BasicDefinitionObject. Setting it does not fill AccountRefNativeName or
    ''' AccountRefForigenName, which change only when assigned themselves.
    ''' </summary>
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue("AccountRef", _AccountRef, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored string with no link to AccountRef in this class. It keeps its old value when
    ''' AccountRef is reassigned or set to Nothing.
    ''' </summary>
    Public Property AccountRefNativeName() As String

        Get
            Return _AccountRefNativeName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRefNativeName", _AccountRefNativeName, value)
        End Set

    End Property
    Public Property AccountRefForigenName() As String

        Get
            Return _AccountRefForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRefForigenName", _AccountRefForigenName, value)
        End Set

    End Property


    ''' <summary>
    ''' Reference end of the association named here. XPO pairs it by that name with the opposite
    ''' member, so the string must match on both sides. Setting it places this line in that cheque's
    ''' related set.
    ''' </summary>
    <Association("tblDataBaseDetails-tblCheques")> _
    Public Property tblCheques() As tblCheques
        Get
            Return _tblCheques
        End Get
        Set(ByVal value As tblCheques)
            SetPropertyValue("tblCheques", _tblCheques, value)
        End Set
    End Property


    ''' <summary>
    ''' Collection end of the "tblDataBaseDetails-tblPaymentHs" association. It is read-only as a
    ''' property, so payment headers are linked by adding them to the returned collection, not by
    ''' assigning a new one.
    ''' </summary>
    <Association("tblDataBaseDetails-tblPaymentHs")> _
  Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            ' The string given to GetCollection must equal this property's name, or XPO cannot
            ' resolve the association member.
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property

    Public Property Applied() As Boolean
        Get
            Return _applied
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Applied", _applied, value)
        End Set
    End Property

    ''' <summary>
    ''' Set with Applied when a clearing voucher clears this line.
    ''' </summary>
    Dim _cleared As Boolean
    Public Property Cleared() As Boolean
        Get
            Return _cleared
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Cleared", _cleared, value)
        End Set
    End Property

    Public Property Treated() As Boolean
        Get
            Return _treated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Treated", _treated, value)
        End Set
    End Property


    Public Property Automatic() As Boolean
        Get
            Return _automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Automatic", _automatic, value)
        End Set
    End Property


    Public Property IsHeader() As Boolean
        Get
            Return _IsHeader
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsHeader", _IsHeader, value)
        End Set
    End Property

    ''' <summary>
    ''' Cache for AuditTrail. It stays Nothing until the first read and is not a stored member.
    ''' </summary>
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
''' <summary>
''' Returns the audit records kept for this object in its Session. The collection is fetched once
''' per instance and the same object is returned on later reads.
''' </summary>
Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' The Nothing check makes the lookup run only on the first read. Later reads reuse the
            ' cached collection instead of querying again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    ''' <summary>
    ''' Writes through SetPropertyValue like the other setters, so it raises a property-change
    ''' notification when the value changes.
    ''' </summary>
    Public Property IsInverted() As Boolean
        Get
            Return _IsInverted
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsInverted", _IsInverted, value)
        End Set
    End Property

    ''' <summary>
    ''' Same SetPropertyValue assignment as IsInverted, with a change notification.
    ''' </summary>
    Public Property IsDownPayment() As Boolean
        Get
            Return _IsDownPayment
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("IsDownPayment", _IsDownPayment, value)
        End Set
    End Property


End Class


''' <summary>
''' Persistent header class whose only member beyond the session constructor is its attachment
''' collection. It takes its identity and saving from BaseObject.
''' </summary>
<DefaultClassOptions> _
Public Class tblNoteHeader
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' Collection end of FileAttachement.NoteHeader: the files attached to this document.
    ''' </summary>
    <Association("NoteHeader-FileAttachement")> _
    Public ReadOnly Property FileAttachements() As XPCollection(Of FileAttachement)
        Get
            ' The name passed to GetCollection must match the property name FileAttachements
            ' exactly for XPO to resolve the association.
            Return GetCollection(Of FileAttachement)("FileAttachements")
        End Get
    End Property
End Class
