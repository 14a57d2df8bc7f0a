' Holds one flat, persisted ledger line that carries a voucher name, dates, debit and credit
' amounts in document and local terms, currency and rate, an account with its fund, activity,
' project, sector, cost center and fund source, balances, descriptions, and who prepared, audited
' and posted it. Every property is a plain stored value set through SetPropertyValue, which raises
' a change notification only when a value differs. The class computes nothing: totals, local
' amounts and balances are only as correct as whatever code assigns them. No OnChanged override
' exists, so changing one field never updates another.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.DateTime
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy

Imports FundAccountingSys.Module

<DefaultClassOptions()> _
Public Class BSDataBaseDetail
    Inherits BaseObject

#Region "Fields..."
    ''' <summary>
    ''' The enum numbers Debit as 0 and Credit as 1. No property of this class has the enum's type.
    ''' </summary>
    Public Enum TransType As Integer
        Debit
        Credit
    End Enum
    ''' <summary>
    ''' TransactionType is kept as a String, so whatever text callers write is stored without
    ''' mapping to the TransType values.
    ''' </summary>
    Private _transactionType As String
    Private _FinancialOperationDate As Date
    Private _DocDate As Date

    ''' <summary>
    ''' CrLocalAmount and DrLocalAmount sit beside CrAmount, DrAmount and CurrencyRate, but no
    ''' property here multiplies or converts. For example, a DrAmount of 100 at a rate of 3.5 gives
    ''' a DrLocalAmount of 350 only if the caller stores 350.
    ''' </summary>
    Private _crLocalAmount As Double

    Private _drLocalAmount As Double
    ''' <summary>
    ''' Amount is a separate stored figure. It is not derived from the debit or credit fields here.
    ''' </summary>
    Private _amount As Double

    Private _voucherName As String
    ''' <summary>
    ''' Automatic, Applied and Treated default to False on a new object and change only when
    ''' assigned.
    ''' </summary>
    Private _Automatic As Boolean
    Private _Applied As Boolean
    Private _Treated As Boolean

    ''' <summary>
    ''' This SerialNo is an Integer, whereas the expenses detail line keeps its SerialNo as a
    ''' String. Values moved between the two go through conversion.
    ''' </summary>
    Private _SerialNo As Integer
    ''' <summary>
    ''' The Amount and Total pairs for each side are independent fields. For example, DrTotal is not
    ''' recomputed from DrAmount when a line changes.
    ''' </summary>
    Private _DrAmount As Double
    Private _DrTotal As Double
    Private _CrAmount As Double
    Private _CrTotal As Double
    ''' <summary>
    ''' The currency reference and CurrencyRate are stored separately. Changing the currency does
    ''' not reset or look up the rate.
    ''' </summary>
    Private _tblCurrency As tblCurrency
    Private _CurrencyRate As Double
    ''' <summary>
    ''' tblAccount is a typed account reference, while AccountRef accepts any BasicDefinitionObject.
    ''' The two can point at different records because nothing here keeps them in step.
    ''' </summary>
    Private _tblAccount As tblAccount

    Private _AccountRef As BasicDefinitionObject

    ''' <summary>
    ''' Unlike the expenses detail line, setting tblAccount here does not copy the fund, activity,
    ''' project or sector from the account. Each dimension must be set on its own.
    ''' </summary>
    Private _tblActivity As tblActivity
    Private _tblProject As tblProject
    Private _tblSector As tblSector
    Private _tblCostCenter As tblCostCenter
    Private _tblFundSource As tblFundSource
    Private _tblFund As tblFund
    ''' <summary>
    ''' The three balances are stored snapshots. None is computed from the amounts, so
    ''' NewExpectedBalance equals ExpectedBalance plus or minus a line only if the writer stored it
    ''' that way.
    ''' </summary>
    Private _ExpectedBalance As Double
    Private _ActualBalance As Double
    Private _NewExpectedBalance As Double
    ''' <summary>
    ''' The free-text fields are unbounded Strings here. Any length limit comes from the mapped
    ''' column, not from this class.
    ''' </summary>
    Private _ManualRef As String
    Private _ShortDescription As String
    Private _Description As String
    Private _LineDescription As String
    ''' <summary>
    ''' The preparer, auditor and poster are kept as name strings rather than user references.
    ''' Renaming a user does not change them.
    ''' </summary>
    Private _PreparatorName As String
    Private _AuditerName As String
    Private _PosterName As String

    ''' <summary>
    ''' Unset dates hold the default Date value, the first day of year 1, not Nothing. Queries for
    ''' missing dates must compare against that value.
    ''' </summary>
    Private _preperatingDate As Date
    Private _aduitingDate As Date
    Private _postingDate As Date
#End Region
    ''' <summary>
    ''' The session passed in owns the object. Reads and saves of this line happen in that session.
    ''' </summary>
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Property VoucherName() As String
        Get
            Return _voucherName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("VoucherName", _voucherName, value)
        End Set
    End Property

    Public Property Automatic() As Boolean
        Get
            Return _Automatic
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Automatic", _Automatic, value)
        End Set
    End Property
    Public Property Applied() As Boolean
        Get
            Return _Applied
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Applied", _Applied, value)
        End Set
    End Property
    Public Property Treated() As Boolean
        Get
            Return _Treated
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Treated", _Treated, value)
        End Set
    End Property

    Public Property SerialNo() As Integer
        Get
            Return _SerialNo
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("SerialNo", _SerialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' DocDate and FinancialOperationDate are independent. Neither defaults to the other or to
    ''' today.
    ''' </summary>
    Public Property DocDate() As Date
        Get
            Return _DocDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("DocDate", _DocDate, value)
        End Set
    End Property

    Public Property FinancialOperationDate() As Date
        Get
            Return _FinancialOperationDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("FinancialOperationDate", _FinancialOperationDate, value)
        End Set
    End Property
    Public Property TransactionType() As String
        Get
            Return _transactionType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("TransactionType", _transactionType, value)
        End Set
    End Property
    Public Property DrAmount() As Double
        Get
            Return _DrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrAmount", _DrAmount, value)
        End Set
    End Property
    Public Property DrTotal() As Double
        Get
            Return _DrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrTotal", _DrTotal, value)
        End Set
    End Property

    Public Property CrAmount() As Double
        Get
            Return _CrAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrAmount", _CrAmount, value)
        End Set
    End Property
    Public Property CrTotal() As Double
        Get
            Return _CrTotal
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrTotal", _CrTotal, value)
        End Set
    End Property


    ''' <summary>
    ''' Setting the currency to Nothing is accepted and leaves CurrencyRate as it was.
    ''' </summary>
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    Public Property CurrencyRate() As Double
        Get
            Return _CurrencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CurrencyRate", _CurrencyRate, value)
        End Set
    End Property
    Public Property tblAccount() As tblAccount
        Get
            Return _tblAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("tblAccount", _tblAccount, value)
        End Set
    End Property
    Public Property AccountRef() As BasicDefinitionObject
        Get
            Return _AccountRef
        End Get
        Set(ByVal value As BasicDefinitionObject)
            SetPropertyValue(Of BasicDefinitionObject)("AccountRef", _AccountRef, value)
        End Set
    End Property

    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue(Of tblActivity)("tblActivity", _tblActivity, value)
        End Set
    End Property
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue(Of tblProject)("tblProject", _tblProject, value)
        End Set
    End Property
    Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue(Of tblSector)("tblSector", _tblSector, value)
        End Set
    End Property
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue(Of tblCostCenter)("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property

    ''' <summary>
    ''' These setters accept any Double, including negatives, without checking against the amounts.
    ''' </summary>
    Public Property ExpectedBalance() As Double
        Get
            Return _ExpectedBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ExpectedBalance", _ExpectedBalance, value)
        End Set
    End Property
    Public Property ActualBalance() As Double
        Get
            Return _ActualBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("ActualBalance", _ActualBalance, value)
        End Set
    End Property
    Public Property NewExpectedBalance() As Double
        Get
            Return _NewExpectedBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("NewExpectedBalance", _NewExpectedBalance, value)
        End Set
    End Property

    Public Property ManualRef() As String
        Get
            Return _ManualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ManualRef", _ManualRef, value)
        End Set
    End Property
    Public Property ShortDescription() As String
        Get
            Return _ShortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("ShortDescription", _ShortDescription, value)
        End Set
    End Property


    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("Description", _Description, value)
        End Set
    End Property
    Public Property LineDescription() As String
        Get
            Return _LineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("LineDescription", _LineDescription, value)
        End Set
    End Property

    Public Property PreparatorName() As String
        Get
            Return _PreparatorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PreparatorName", _PreparatorName, value)
        End Set
    End Property
    Public Property AuditerName() As String
        Get
            Return _AuditerName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("AuditerName", _AuditerName, value)
        End Set
    End Property
    Public Property PosterName() As String
        Get
            Return _PosterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("PosterName", _PosterName, value)
        End Set
    End Property

    ''' <summary>
    ''' The setter uses the property names PreperatingDate and AduitingDate as they are spelled.
    ''' Code or filters that refer to these members must use the same strings.
    ''' </summary>
    Public Property PreperatingDate() As Date
        Get
            Return _preperatingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("PreperatingDate", _preperatingDate, value)
        End Set
    End Property
    Public Property AduitingDate() As Date
        Get
            Return _aduitingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("AduitingDate", _aduitingDate, value)
        End Set
    End Property
    Public Property PostingDate() As Date
        Get
            Return _postingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("PostingDate", _postingDate, value)
        End Set
    End Property


    ''' <summary>
    ''' Amount, DrLocalAmount and CrLocalAmount default to 0 and are written only by callers.
    ''' </summary>
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("Amount", _amount, value)
        End Set
    End Property
    Public Property DrLocalAmount() As Double
        Get
            Return _drLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("DrLocalAmount", _drLocalAmount, value)
        End Set
    End Property
    Public Property CrLocalAmount() As Double
        Get
            Return _crLocalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("CrLocalAmount", _crLocalAmount, value)
        End Set
    End Property

End Class
