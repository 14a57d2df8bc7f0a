' Defines a persistent XPO object that holds one flat, denormalized voucher detail row for assets:
' amounts in foreign and local currency, debit and credit, account and classification names,
' quantities, workflow names and dates, and a pointer back to the source voucher. Every property
' works the same way. A private backing field is returned by the getter, and the setter writes
' through SetPropertyValue so the framework can track the change. The class has no associations
' and computes nothing, so every value is exactly what the code creating the row assigned to it.
Option Strict On
Option Explicit On

Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

''' <summary>
''' DefaultClassOptions lets XAF expose this type in navigation and reports without any further
''' registration.
''' </summary>
<DefaultClassOptions()> _
Public Class AssetsDataBaseDetail
    Inherits BaseObject

    ''' <summary>
    ''' The session passed in is the one the object is loaded and saved through, so it can be
    ''' neither created nor persisted without one.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it in the OnLoaded method.
    End Sub

    ''' <summary>
    ''' SerialNo is a plain stored number and nothing here assigns it. It stays 0 until the creating
    ''' code sets it.
    ''' </summary>
    Dim _serialNo As Long
    ''' <summary>
    ''' The string given to SetPropertyValue must match the property name exactly, because it is the
    ''' name reported in change notifications. Renaming a property without also changing this string
    ''' breaks change tracking for that property.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    ' ########################## Voucher Name And Foreign Name
    Dim _voucherName As String
    Public Property VoucherName() As String
        Get
            Return _voucherName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherName", _voucherName, value)
        End Set
    End Property
    Dim _voucherForigenName As String
    ''' <summary>
    ''' The misspelled property name is repeated exactly in the setter's string. Keep both identical
    ''' if either one changes.
    ''' </summary>
    Public Property VoucherForigenName() As String
        Get
            Return _voucherForigenName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("VoucherForigenName", _voucherForigenName, value)
        End Set
    End Property


    ' ############# For Multi Currency ###############
    Dim _currency As String
    ''' <summary>
    ''' Currency is free text, not a reference to a currency object, so no code here checks that it
    ''' names a known currency.
    ''' </summary>
    Public Property Currency() As String
        Get
            Return _currency
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Currency", _currency, value)
        End Set
    End Property

    Dim _currencyRate As Double
    ''' <summary>
    ''' CurrencyRate, Amount and LocalAmount are separate stored values. Nothing in this class
    ''' derives LocalAmount from the other two, so the code writing the row must keep them
    ''' consistent.
    ''' </summary>
    Public Property CurrencyRate() As Double
        Get
            Return _currencyRate
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrencyRate", _currencyRate, value)
        End Set
    End Property

    Dim _amount As Double
    Public Property Amount() As Double
        Get
            Return _amount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Amount", _amount, value)
        End Set
    End Property

    Dim _localAmount As Double
    Public Property LocalAmount() As Double
        Get
            Return _localAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalAmount", _localAmount, value)
        End Set
    End Property

    Dim _debit As Double
    ''' <summary>
    ''' Debit and Credit each have a local-currency counterpart stored beside them. None of the four
    ''' is computed from another, and neither side is forced to zero when the other is set.
    ''' </summary>
    Public Property Debit() As Double
        Get
            Return _debit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Debit", _debit, value)
        End Set
    End Property

    Dim _localDebit As Double
    Public Property LocalDebit() As Double
        Get
            Return _localDebit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalDebit", _localDebit, value)
        End Set
    End Property

    Dim _credit As Double
    Public Property Credit() As Double
        Get
            Return _credit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Credit", _credit, value)
        End Set
    End Property

    Dim _localCredit As Double
    Public Property LocalCredit() As Double
        Get
            Return _localCredit
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalCredit", _localCredit, value)
        End Set
    End Property


    ' #################### Account Data ############################
    Dim _accountName As String
    ''' <summary>
    ''' The account, fund, cost center, activity, project and sector columns keep whatever text was
    ''' written to them. They are not linked to other persistent objects, so they do not follow
    ''' later changes made elsewhere.
    ''' </summary>
    Public Property AccountName() As String
        Get
            Return _accountName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountName", _accountName, value)
        End Set
    End Property

    Dim _accountRef As String
    Public Property AccountRef() As String
        Get
            Return _accountRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountRef", _accountRef, value)
        End Set
    End Property

    Dim _fundName As String
    Public Property FundName() As String
        Get
            Return _fundName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundName", _fundName, value)
        End Set
    End Property

    Dim _fundSourceName As String
    Public Property FundSourceName() As String
        Get
            Return _fundSourceName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FundSourceName", _fundSourceName, value)
        End Set
    End Property

    Dim _costCenterName As String
    Public Property CostCenterName() As String
        Get
            Return _costCenterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CostCenterName", _costCenterName, value)
        End Set
    End Property

    Dim _activityName As String
    Public Property ActivityName() As String
        Get
            Return _activityName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ActivityName", _activityName, value)
        End Set
    End Property

    Dim _projectName As String
    Public Property ProjectName() As String
        Get
            Return _projectName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ProjectName", _projectName, value)
        End Set
    End Property

    Dim _sectorName As String
    Public Property SectorName() As String
        Get
            Return _sectorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("SectorName", _sectorName, value)
        End Set
    End Property

    Dim _assetNo As Long
    ''' <summary>
    ''' AssetNo is a bare number, not a reference to an asset object, so the asset it names is not
    ''' loaded or checked.
    ''' </summary>
    Public Property AssetNo() As Long
        Get
            Return _assetNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("AssetNo", _assetNo, value)
        End Set
    End Property

    Dim _inQuantity As Double
    ''' <summary>
    ''' inQuantity and outQuantity begin with a lowercase letter, and their setter strings use the
    ''' same casing. Keep the string and the property name identical.
    ''' </summary>
    Public Property inQuantity() As Double
        Get
            Return _inQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("inQuantity", _inQuantity, value)
        End Set
    End Property

    Dim _outQuantity As Double
    Public Property outQuantity() As Double
        Get
            Return _outQuantity
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("outQuantity", _outQuantity, value)
        End Set
    End Property

    Dim _localPriceAverage As Double
    ''' <summary>
    ''' LocalPriceAverage is stored as given and is not recalculated from the in and out quantities
    ''' or the amounts.
    ''' </summary>
    Public Property LocalPriceAverage() As Double
        Get
            Return _localPriceAverage
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LocalPriceAverage", _localPriceAverage, value)
        End Set
    End Property

    Dim _manualRef As String
    Public Property ManualRef() As String
        Get
            Return _manualRef
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ManualRef", _manualRef, value)
        End Set
    End Property

    Dim _lineDescription As String
    Public Property LineDescription() As String
        Get
            Return _lineDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("LineDescription", _lineDescription, value)
        End Set
    End Property

    Dim _shortDescription As String
    Public Property ShortDescription() As String
        Get
            Return _shortDescription
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ShortDescription", _shortDescription, value)
        End Set
    End Property

    Dim _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property

    ' ############################# Wf Source #############################
    Dim _preparatorName As String
    ''' <summary>
    ''' The workflow participants are stored as names, not user objects, so they are plain text
    ''' copies.
    ''' </summary>
    Public Property PreparatorName() As String
        Get
            Return _preparatorName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PreparatorName", _preparatorName, value)
        End Set
    End Property

    Dim _auditerName As String
    Public Property AuditerName() As String
        Get
            Return _auditerName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AuditerName", _auditerName, value)
        End Set
    End Property

    Dim _posterName As String
    Public Property PosterName() As String
        Get
            Return _posterName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("PosterName", _posterName, value)
        End Set
    End Property

    ' ############################# Wf Date #############################
    Dim _preperatingDate As Date
    ''' <summary>
    ''' These Date fields are not nullable. An unset date holds the Date type's default value and
    ''' cannot be told apart from a date that was deliberately assigned that value.
    ''' </summary>
    Public Property PreperatingDate() As Date
        Get
            Return _preperatingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PreperatingDate", _preperatingDate, value)
        End Set
    End Property

    Dim _aduitingDate As Date
    Public Property AduitingDate() As Date
        Get
            Return _aduitingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("AduitingDate", _aduitingDate, value)
        End Set
    End Property

    Dim _postingDate As Date
    Public Property PostingDate() As Date
        Get
            Return _postingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("PostingDate", _postingDate, value)
        End Set
    End Property

    Dim _transDate As Date
    Public Property TransDate() As Date
        Get
            Return _transDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("TransDate", _transDate, value)
        End Set
    End Property


    ' ############## Reference to Original Voucher ##########
    Dim _refVoucher As String
    ''' <summary>
    ''' RefVoucher, RefVoucherNo, RefVoucherLineNo and RefVoucherDate together locate the
    ''' originating voucher line as plain values. No persistent reference ties this row to it.
    ''' </summary>
    Public Property RefVoucher() As String
        Get
            Return _refVoucher
        End Get
        Set(ByVal value As String)
            SetPropertyValue("RefVoucher", _refVoucher, value)
        End Set
    End Property

    Dim _refVoucherNo As Long
    Public Property RefVoucherNo() As Long
        Get
            Return _refVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("RefVoucherNo", _refVoucherNo, value)
        End Set
    End Property

    Dim _refVoucherLineNo As Long
    Public Property RefVoucherLineNo() As Long
        Get
            Return _refVoucherLineNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("RefVoucherLineNo", _refVoucherLineNo, value)
        End Set
    End Property

    Dim _refVoucherDate As Date
    Public Property RefVoucherDate() As Date
        Get
            Return _refVoucherDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("RefVoucherDate", _refVoucherDate, value)
        End Set
    End Property

    Dim _journalVoucherNo As Long
    ''' <summary>
    ''' JournalVoucherNo is stored as a number only. Nothing here resolves it to a journal voucher
    ''' object.
    ''' </summary>
    Public Property JournalVoucherNo() As Long
        Get
            Return _journalVoucherNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("JournalVoucherNo", _journalVoucherNo, value)
        End Set
    End Property

End Class
