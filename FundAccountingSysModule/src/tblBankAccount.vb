' Persistent XPO record for one bank account: its number, branch, dates, contacts and address. It
' links to one bank, currency, fund and bank type, and to one record of each sub-account kind.
' SerialNo, from the base class, is first guessed from stored accounts at construction and fixed
' from stored and same-commit accounts on the first save. Most links are XPO associations whose
' other ends hold collections, so setting them moves the account between those collections; the
' branch is a plain reference. The audit history is read lazily.
Imports System
Imports System.Xml.Serialization

Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.BaseImpl

<DefaultClassOptions()> _
<XafDisplayName("Bank Account")> _
Partial Public Class tblBankAccount
    Inherits BasicDefinitionObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A first guess while the record is new: one above the highest stored SerialNo, so with a
        ' stored maximum of 20 it shows 21. Accounts not yet saved are not counted here.
        SerialNo = 1 + Session.Evaluate(GetType(tblBankAccount), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()

        ' Existing accounts keep their number; only the first save of a new one recomputes it.
        If Not (Session.IsNewObject(Me)) Then Exit Sub
        ' One above the highest of the others stored or saved with it (from their bank's window),
        ' so each gets its own number; with no others, 1 as set at construction.
        SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblBankAccount)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
    End Sub
    Private _BankAccountNumber As String
    ''' <summary>
    ''' Kept as free text, so leading zeros and separators stay exactly as typed.
    ''' </summary>
    Public Property BankAccountNumber() As String
        Get
            Return _BankAccountNumber
        End Get
        Set(ByVal value As String)
            SetPropertyValue("BankAccountNumber", _BankAccountNumber, value)
        End Set
    End Property

    Private _tblBankBranch As tblBankBranch
    ''' <summary>
    ''' A plain reference with no association attribute, so XPO keeps no collection on tblBankBranch
    ''' in step with it. Nothing here checks that the branch belongs to the account's tblBank.
    ''' </summary>
    Public Property tblBankBranch() As tblBankBranch
        Get
            Return _tblBankBranch
        End Get
        Set(ByVal value As tblBankBranch)
            SetPropertyValue("tblBankBranch", _tblBankBranch, value)
        End Set
    End Property

    Private _shortName As String
    Public Property ShortName() As String
        Get
            Return _shortName
        End Get
        Set(value As String)
            SetPropertyValue("ShortName", _shortName, value)
        End Set
    End Property

    Private _accountOpeningDate As DateTime
    ''' <summary>
    ''' DateTime is a value type, so an unset opening date reads as DateTime.MinValue, not as empty.
    ''' </summary>
    Public Property AccountOpeningDate() As DateTime
        Get
            Return _accountOpeningDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("AccountOpeningDate", _accountOpeningDate, value)
        End Set
    End Property
    Private _contactInformation As String
    Public Property ContactInformation() As String
        Get
            Return _contactInformation
        End Get
        Set(value As String)
            SetPropertyValue("ContactInformation", _contactInformation, value)
        End Set
    End Property

    Private _keyPerson As String
    Public Property KeyPerson() As String
        Get
            Return _keyPerson
        End Get
        Set(value As String)
            SetPropertyValue("KeyPerson", _keyPerson, value)
        End Set
    End Property

    ''' <summary>
    ''' TelPrimary, TelSecondary and Fax are kept as typed, as text, like the supplier's phone
    ''' numbers.
    ''' </summary>
    Private _telPrimary As String
    Public Property TelPrimary() As String
        Get
            Return _telPrimary
        End Get
        Set(value As String)
            SetPropertyValue("TelPrimary", _telPrimary, value)
        End Set
    End Property

    Private _telSecondary As String
    Public Property TelSecondary() As String
        Get
            Return _telSecondary
        End Get
        Set(value As String)
            SetPropertyValue("TelSecondary", _telSecondary, value)
        End Set
    End Property

    Private _fax As String
    Public Property Fax() As String
        Get
            Return _fax
        End Get
        Set(value As String)
            SetPropertyValue("Fax", _fax, value)
        End Set
    End Property
    Private _description As String
    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            SetPropertyValue("Description", _description, value)
        End Set
    End Property
    Private _Country As String
    ''' <summary>
    ''' Country, Zone and Street are free text, with no checks or lookups applied here.
    ''' </summary>
    Public Property Country() As String
        Get
            Return _Country
        End Get
        Set(value As String)
            SetPropertyValue("Country", _Country, value)
        End Set
    End Property
    Private _city As String
    Private _zone As String
    Public Property Zone() As String
        Get
            Return _zone
        End Get
        Set(value As String)
            SetPropertyValue("Zone", _zone, value)
        End Set
    End Property
    Private _street As String
    Public Property Street() As String
        Get
            Return _street
        End Get
        Set(value As String)
            SetPropertyValue("Street", _street, value)
        End Set
    End Property
    Private _otherInformation As String
    Public Property OtherInformation() As String
        Get
            Return _otherInformation
        End Get
        Set(value As String)
            SetPropertyValue("OtherInformation", _otherInformation, value)
        End Set
    End Property

    ''' <summary>
    ''' Loaded on first access; membership is kept by the association tblEmployees-tblBanks, whose
    ''' name must match the one declared on tblEmployee.
    ''' </summary>
    <Association("tblEmployees-tblBanks")> _
Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
        Get
            Return GetCollection(Of tblEmployee)("tblEmployees")
        End Get
    End Property
    Private _tblCurrency As tblCurrency
    ''' <summary>
    ''' The association is used as named, tblBanks-tblCurrency. Assigning a currency moves this
    ''' account into that currency's collection and out of the old one's. It is separate from
    ''' tblBank.Currency.
    ''' </summary>
    <Association("tblBanks-tblCurrency")> _
     Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(ByVal value As tblCurrency)
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    Private _tblBank As tblBank
    ''' <summary>
    ''' Assigning a bank adds this account to that bank's tblBankAccounts and removes it from the
    ''' previous bank's, so the two ends agree after every set.
    ''' </summary>
    <Association("tblBankAccounts-tblBank")> _
        Public Property tblBank() As tblBank
        Get
            Return _tblBank
        End Get
        Set(ByVal value As tblBank)
            SetPropertyValue(Of tblBank)("tblBank", _tblBank, value)
        End Set
    End Property
    Private _tblBankType As tblBankType
    ''' <summary>
    ''' Independent of tblBank.tblBankType: nothing here keeps an account's type equal to its
    ''' bank's, and each is tracked through its own association.
    ''' </summary>
    <Association("tblBankAccounts-tblBankType")> _
        Public Property tblBankType() As tblBankType
        Get
            Return _tblBankType
        End Get
        Set(ByVal value As tblBankType)
            SetPropertyValue(Of tblBankType)("tblBankType", _tblBankType, value)
        End Set
    End Property
    Private _tblFund As tblFund
    ''' <summary>
    ''' Assigning a fund moves this account into that fund's collection for tblBankAccounts-tblFund
    ''' and out of the previous fund's.
    ''' </summary>
    <Association("tblBankAccounts-tblFund")> _
        Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property

    Private _tblBankSubAccChecksUnderCollection As tblBankSubAccChecksUnderCollection
    ''' <summary>
    ''' Each sub-account property below is a single reference, so an account points to at most one
    ''' record of each kind. Nothing here requires any of them to be set or limits how many are.
    ''' Each target lists its accounts through its own association.
    ''' </summary>
    <Association("tblBankAccounts-tblBankSubAccChecksUnderCollection")> _
        Public Property tblBankSubAccChecksUnderCollection() As tblBankSubAccChecksUnderCollection
        Get
            Return _tblBankSubAccChecksUnderCollection
        End Get
        Set(ByVal value As tblBankSubAccChecksUnderCollection)
            SetPropertyValue(Of tblBankSubAccChecksUnderCollection)("tblBankSubAccChecksUnderCollection", _tblBankSubAccChecksUnderCollection, value)
        End Set
    End Property
    Private _tblBankSubAccCurrent As tblBankSubAccCurrent
    <Association("tblBankAccounts-tblBankSubAccCurrent")> _
        Public Property tblBankSubAccCurrent() As tblBankSubAccCurrent
        Get
            Return _tblBankSubAccCurrent
        End Get
        Set(ByVal value As tblBankSubAccCurrent)
            SetPropertyValue(Of tblBankSubAccCurrent)("tblBankSubAccCurrent", _tblBankSubAccCurrent, value)
        End Set
    End Property
    Private _tblBankSubAccDeferredPaymentchecks As tblBankSubAccDeferredPaymentchecks
    <Association("tblBankAccounts-tblBankSubAccDeferredPaymentchecks")> _
        Public Property tblBankSubAccDeferredPaymentchecks() As tblBankSubAccDeferredPaymentchecks
        Get
            Return _tblBankSubAccDeferredPaymentchecks
        End Get
        Set(ByVal value As tblBankSubAccDeferredPaymentchecks)
            SetPropertyValue(Of tblBankSubAccDeferredPaymentchecks)("tblBankSubAccDeferredPaymentchecks", _tblBankSubAccDeferredPaymentchecks, value)
        End Set
    End Property
    Private _tblBankSubAccSaving As tblBankSubAccSaving
    <Association("tblBankAccounts-tblBankSubAccSaving")> _
        Public Property tblBankSubAccSaving() As tblBankSubAccSaving
        Get
            Return _tblBankSubAccSaving
        End Get
        Set(ByVal value As tblBankSubAccSaving)
            SetPropertyValue(Of tblBankSubAccSaving)("tblBankSubAccSaving", _tblBankSubAccSaving, value)
        End Set
    End Property
    Private _tblBankSubDeposits As tblBankSubDeposits
    <Association("tblBankAccounts-tblBankSubDeposits")> _
        Public Property tblBankSubDeposits() As tblBankSubDeposits
        Get
            Return _tblBankSubDeposits
        End Get
        Set(ByVal value As tblBankSubDeposits)
            SetPropertyValue(Of tblBankSubDeposits)("tblBankSubDeposits", _tblBankSubDeposits, value)
        End Set
    End Property
    Private _tblBankSubExpenses As tblBankSubExpenses
    <Association("tblBankAccounts-tblBankSubExpenses")> _
        Public Property tblBankSubExpenses() As tblBankSubExpenses
        Get
            Return _tblBankSubExpenses
        End Get
        Set(ByVal value As tblBankSubExpenses)
            SetPropertyValue(Of tblBankSubExpenses)("tblBankSubExpenses", _tblBankSubExpenses, value)
        End Set
    End Property
    Private _tblBankSubAccOther As tblBankSubAccOther
    <Association("tblBankAccounts-tblBankSubAccOther")> _
        Public Property tblBankSubAccOther() As tblBankSubAccOther
        Get
            Return _tblBankSubAccOther
        End Get
        Set(ByVal value As tblBankSubAccOther)
            SetPropertyValue(Of tblBankSubAccOther)("tblBankSubAccOther", _tblBankSubAccOther, value)
        End Set
    End Property
    Private _tblBankSubSpecial As tblBankSubSpecial
    <Association("tblBankAccounts-tblBankSubSpecial")> _
        Public Property tblBankSubSpecial() As tblBankSubSpecial
        Get
            Return _tblBankSubSpecial
        End Get
        Set(ByVal value As tblBankSubSpecial)
            SetPropertyValue(Of tblBankSubSpecial)("tblBankSubSpecial", _tblBankSubSpecial, value)
        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                ' Fetched once on first read and kept for the life of this instance.
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
End Class
