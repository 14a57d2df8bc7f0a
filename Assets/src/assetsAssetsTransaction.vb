' Persists one asset transaction: a voucher reference, date, quantities, prices and amounts in a
' currency with its rate, debit and credit, and the resulting book value balance, all linked to
' its asset. Detail rows of type assetsAssetsTransactionD hang off it through a two-sided
' association, so adding a detail or setting its parent updates both ends. No property computes
' another; all values are stored as assigned. Any relation among Quantity, UnitPrice, Amount,
' EQUAmount, Debit, Credit and BalanceOfBookValue must therefore be kept by the code that fills
' them.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class assetsAssetsTransaction
    Inherits BaseObject ' Inherit from a different class to provide a custom primary key, concurrency and deletion behavior, etc. (http://documentation.devexpress.com/#Xaf/CustomDocument3146).
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Only forwards to the base, so setting any property here causes no side effects on the
    ''' others.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
    End Sub
    ''' <summary>
    ''' The association name must match the name on the other end of the relation, because XPO pairs
    ''' the two ends by that string.
    ''' </summary>
    <Association("AssetsAssetsTransactions-AssetsAsset")>
    Public Property AssetsAsset() As assetsAsset
        Get
            Return _assetsAsset
        End Get
        Set(ByVal value As assetsAsset)
            SetPropertyValue(Of assetsAsset)("AssetsAsset", _assetsAsset, value)
        End Set
    End Property

    ''' <summary>
    ''' VoucherNo together with VoucherType identifies the source voucher; neither is checked or
    ''' assigned here.
    ''' </summary>
    Public Property VoucherNo() As Long
        Get
            Return _voucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("VoucherNo", _voucherNo, value)
        End Set
    End Property

    Public Property VoucherType() As String
        Get
            Return _voucherType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VoucherType", _voucherType, value)
        End Set
    End Property

    Public Property TransactionDate() As DateTime
        Get
            Return _transactionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("TransactionDate", _transactionDate, value)
        End Set
    End Property

    Public Property UnitPrice() As Double
        Get
            Return _unitPrice
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("UnitPrice", _unitPrice, value)
        End Set
    End Property

    Public Property Quantity() As Double
        Get
            Return _quantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Quantity", _quantity, value)
        End Set
    End Property

    ''' <summary>
    ''' Currency points to a currency record, but CurrencyRate is stored alongside it rather than
    ''' read from it, so the rate saved with a transaction stays as it was assigned.
    ''' </summary>
    Public Property Currency() As tblCurrency
        Get
            Return _currency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("Currency", _currency, value)
        End Set
    End Property

    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _amount, value)
        End Set
    End Property

    Public Property EQUAmount() As Double
        Get
            Return _eQUAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("EQUAmount", _eQUAmount, value)
        End Set
    End Property

    ''' <summary>
    ''' Incoming and outgoing quantities are kept in separate fields next to Quantity, and nothing
    ''' here enforces that only one of them is set.
    ''' </summary>
    Public Property InQuantity() As Double
        Get
            Return _inQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("InQuantity", _inQuantity, value)
        End Set
    End Property

    Public Property OutQuantity() As Double
        Get
            Return _outQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("OutQuantity", _outQuantity, value)
        End Set
    End Property

    ''' <summary>
    ''' Unlike the definition lookups, SerialNo here is not assigned automatically; it stays 0 until
    ''' a caller sets it.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property ExpectedCost() As Double
        Get
            Return _expectedCost
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ExpectedCost", _expectedCost, value)
        End Set
    End Property
    ''' <summary>
    ''' Read-only because XPO owns the collection. GetCollection returns the same lazily created
    ''' list on each read, and detail rows join or leave it by setting their assetsAssetsTransaction
    ''' property.
    ''' </summary>
    <Association("assetsAssetsTransactionDs-assetsAssetsTransaction")>
    Public ReadOnly Property assetsAssetsTransactionDs() As XPCollection(Of assetsAssetsTransactionD)
        Get
            Return GetCollection(Of assetsAssetsTransactionD)("assetsAssetsTransactionDs")
        End Get
    End Property

    Public Property Debit() As Double
        Get
            Return _debit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Debit", _debit, value)
        End Set
    End Property

    Public Property Credit() As Double
        Get
            Return _credit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Credit", _credit, value)
        End Set
    End Property

    ''' <summary>
    ''' BalanceOfBookValue is stored, not derived from Debit and Credit, so it reflects whatever the
    ''' writer computed at the time.
    ''' </summary>
    Public Property BalanceOfBookValue() As Double
        Get
            Return _balanceOfBookValue
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("BalanceOfBookValue", _balanceOfBookValue, value)
        End Set
    End Property

    ''' <summary>
    ''' These backing fields are written only through SetPropertyValue in the setters, which is what
    ''' lets XPO detect changes and persist them.
    ''' </summary>
    Dim _serialNo As Long
    Dim _outQuantity As Double
    Dim _inQuantity As Double
    Dim _eQUAmount As Double
    Dim _amount As Double
    Dim _currencyRate As Double
    Dim _currency As tblCurrency
    Dim _quantity As Double
    Dim _unitPrice As Double
    Dim _transactionDate As DateTime
    Dim _voucherType As String
    Dim _voucherNo As Long
    Dim _assetsAsset As assetsAsset
    Dim _expectedCost As Double
    Dim _debit As Double
    Dim _credit As Double
    Dim _balanceOfBookValue As Double
End Class
