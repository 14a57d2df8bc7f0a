' Defines the persisted chart-of-accounts record as an XPO object shown through XAF. It holds one
' Boolean flag per document kind, type, classification and group references, report-line
' references, and the inverse ends of many document associations. A new account takes the next
' serial number in AfterConstruction. OnSaving reads the stored maximum again and then calls
' ResetLinkedBankAccounts, which sets the bank-account role of every other account sharing this
' one's role to None. OnChanged keeps type, classification and group consistent by clearing the
' lower level and refiltering the cached AvailableClass and AvailableGroup lists, and writes this
' account back into the chosen report line. HasDependencies and HasAccountRef count referencing
' rows with Session.Evaluate instead of loading them.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports FundAccountingSys.Module.BusinessObjects


''' <summary>
''' DefaultClassOptions is the XAF attribute that gives the class a navigation item and makes it
''' available to reports; XafDisplayName sets the caption users see instead of the class name.
''' </summary>
<DefaultClassOptions()> _
<XafDisplayName("Account")> _
Public Class tblAccount
    Inherits BasicDefinitionObject


    ''' <summary>
    ''' Backing field of BankAccountLinker. It is declared apart from its property, and its default
    ''' value 0 is BankAccountLinkerList.None.
    ''' </summary>
    Private _bankAccountLinker As BankAccountLinkerList

    ''' <summary>
    ''' Like every flag in this class, the setter goes through SetPropertyValue, so a real change
    ''' marks the object modified and raises OnChanged. OnChanged only reacts to the reference
    ''' properties listed in its Select Case.
    ''' </summary>
    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property
    ''' <summary>
    ''' ExceedFreeBalance, CalculateFreeBalance, DontShowInReport and IntermediateAccountRMIS have
    ''' no initializer and start False. Every other Boolean flag below is initialized to True.
    ''' </summary>
    Private _exceedFreeBalance As Boolean
    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property
    Private _calculateFreeBalance As Boolean

    Public Property JournalVoucher() As Boolean
        Get
            Return _JournalVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("JournalVoucher", _JournalVoucher, value)
        End Set
    End Property
    ''' <summary>
    ''' The initializer runs when the object is constructed, so a new account starts with this flag
    ''' set. A stored row loading from the database overwrites it with the saved value.
    ''' </summary>
    Private _JournalVoucher As Boolean = True

    Public Property Obligation() As Boolean
        Get
            Return _Obligation
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Obligation", _Obligation, value)
        End Set
    End Property
    Private _Obligation As Boolean = True

    Public Property Receipt() As Boolean
        Get
            Return _Receipt
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Receipt", _Receipt, value)
        End Set
    End Property
    Private _Receipt As Boolean = True

    Public Property Payment() As Boolean
        Get
            Return _Payment
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Payment", _Payment, value)
        End Set
    End Property
    Private _Payment As Boolean = True
    Public Property Debit() As Boolean
        Get
            Return _Debit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Debit", _Debit, value)
        End Set
    End Property
    Private _Debit As Boolean = True

    Public Property Credit() As Boolean
        Get
            Return _Credit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Credit", _Credit, value)
        End Set
    End Property
    Private _Credit As Boolean = True
    Public Property SalesInvoice() As Boolean
        Get
            Return _SalesInvoice
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("SalesInvoice", _SalesInvoice, value)
        End Set
    End Property
    Private _SalesInvoice As Boolean = True

    Public Property LoadingVoucher() As Boolean
        Get
            Return _LoadingVoucher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("LoadingVoucher", _LoadingVoucher, value)
        End Set
    End Property
    Private _LoadingVoucher As Boolean = True

    ''' <summary>
    ''' When True, the trial balance leaves this account's lines out unless automatic
    ''' transactions are shown. False or empty keeps them.
    ''' </summary>
    Public Property DontShowInReport() As Boolean
        Get
            Return _DontShowInReport
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("DontShowInReport", _DontShowInReport, value)
        End Set
    End Property
    Private _DontShowInReport As Boolean

    ''' <summary>
    ''' Marks the intermediate account the revenue (RMIS) part posts its credit notes through;
    ''' it looks the account up by this flag.
    ''' </summary>
    Public Property IntermediateAccountRMIS() As Boolean
        Get
            Return _IntermediateAccountRMIS
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("IntermediateAccountRMIS", _IntermediateAccountRMIS, value)
        End Set
    End Property
    Private _IntermediateAccountRMIS As Boolean

    ''' <summary>
    ''' The stored property name is spelled BankVocuher, and the string passed to SetPropertyValue
    ''' must match it exactly, or the change is reported under the wrong name.
    ''' </summary>
    Public Property BankVocuher() As Boolean
        Get
            Return _BankVocuher
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BankVocuher", _BankVocuher, value)
        End Set
    End Property
    Private _BankVocuher As Boolean = True


    Public Property ComplexReceiptCredit() As Boolean
        Get
            Return _ComplexReceiptCredit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ComplexReceiptCredit", _ComplexReceiptCredit, value)
        End Set
    End Property
    Private _ComplexReceiptCredit As Boolean = True

    Public Property ComplexReceiptDebit() As Boolean
        Get
            Return _ComplexReceiptDebit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ComplexReceiptDebit", _ComplexReceiptDebit, value)
        End Set
    End Property
    Private _ComplexReceiptDebit As Boolean = True

    Public Property ComplexPaymentDebit() As Boolean
        Get
            Return _ComplexPaymentDebit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ComplexPaymentDebit", _ComplexPaymentDebit, value)
        End Set
    End Property
    Private _ComplexPaymentDebit As Boolean = True

    Public Property ComplexPaymentCredit() As Boolean
        Get
            Return _ComplexPaymentCredit
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ComplexPaymentCredit", _ComplexPaymentCredit, value)
        End Set
    End Property
    Private _ComplexPaymentCredit As Boolean = True


    ''' <summary>
    ''' The flags from here to the end of the list come in H and D pairs, one property per suffix.
    ''' Each pair is stored and changed on its own, and setting one does not touch its partner.
    ''' </summary>
    Public Property RevenuesVoucherH() As Boolean
        Get
            Return _RevenuesVoucherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RevenuesVoucherH", _RevenuesVoucherH, value)
        End Set
    End Property
    Private _RevenuesVoucherH As Boolean = True

    Public Property RevenuesVoucherD() As Boolean
        Get
            Return _RevenuesVoucherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RevenuesVoucherD", _RevenuesVoucherD, value)
        End Set
    End Property
    Private _RevenuesVoucherD As Boolean = True

    Public Property RepaymentsVocuherH() As Boolean
        Get
            Return _RepaymentsVocuherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RepaymentsVocuherH", _RepaymentsVocuherH, value)
        End Set
    End Property
    Private _RepaymentsVocuherH As Boolean = True


    Public Property RepaymentsVocuherD() As Boolean
        Get
            Return _RepaymentsVocuherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("RepaymentsVocuherD", _RepaymentsVocuherD, value)
        End Set
    End Property
    Private _RepaymentsVocuherD As Boolean = True

    Public Property JournalVocuherDocH() As Boolean
        Get
            Return _JournalVocuherDocH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("JournalVocuherDocH", _JournalVocuherDocH, value)
        End Set
    End Property
    Private _JournalVocuherDocH As Boolean = True

    Public Property JournalVocuherDocD() As Boolean
        Get
            Return _JournalVocuherDocD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("JournalVocuherDocD", _JournalVocuherDocD, value)
        End Set
    End Property
    Private _JournalVocuherDocD As Boolean = True

    Public Property ExpensesVocuherH() As Boolean
        Get
            Return _ExpensesVocuherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ExpensesVocuherH", _ExpensesVocuherH, value)
        End Set
    End Property
    Private _ExpensesVocuherH As Boolean = True


    Public Property ExpensesVocuherD() As Boolean
        Get
            Return _ExpensesVocuherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ExpensesVocuherD", _ExpensesVocuherD, value)
        End Set
    End Property
    Private _ExpensesVocuherD As Boolean = True

    Public Property CollectionsVoucherH() As Boolean
        Get
            Return _CollectionsVoucherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CollectionsVoucherH", _CollectionsVoucherH, value)
        End Set
    End Property
    Private _CollectionsVoucherH As Boolean = True


    Public Property CollectionsVoucherD() As Boolean
        Get
            Return _CollectionsVoucherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CollectionsVoucherD", _CollectionsVoucherD, value)
        End Set
    End Property
    Private _CollectionsVoucherD As Boolean = True


    Public Property BudgetAmendmentRevenueVoucherH() As Boolean
        Get
            Return _BudgetAmendmentRevenueVoucherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BudgetAmendmentRevenueVoucherH", _BudgetAmendmentRevenueVoucherH, value)
        End Set
    End Property
    Private _BudgetAmendmentRevenueVoucherH As Boolean = True


    Public Property BudgetAmendmentRevenueVoucherD() As Boolean
        Get
            Return _BudgetAmendmentRevenueVoucherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BudgetAmendmentRevenueVoucherD", _BudgetAmendmentRevenueVoucherD, value)
        End Set
    End Property
    Private _BudgetAmendmentRevenueVoucherD As Boolean = True

    Public Property BudgetAmendmentExpensesVoucherH() As Boolean
        Get
            Return _BudgetAmendmentExpensesVoucherH
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BudgetAmendmentExpensesVoucherH", _BudgetAmendmentExpensesVoucherH, value)
        End Set
    End Property
    Private _BudgetAmendmentExpensesVoucherH As Boolean = True

    Public Property BudgetAmendmentExpensesVoucherD() As Boolean
        Get
            Return _BudgetAmendmentExpensesVoucherD
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("BudgetAmendmentExpensesVoucherD", _BudgetAmendmentExpensesVoucherD, value)
        End Set
    End Property
    Private _BudgetAmendmentExpensesVoucherD As Boolean = True

    ''' <summary>
    ''' The session is the XPO unit of work that owns this object. Every query in this class,
    ''' including Evaluate, FindObject and the XPCollections, runs through it.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Runs only for objects created in code or the UI, not for rows loaded from the database. That
    ''' is why the serial number and the True defaults for Active and Transaction are set here.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Takes one more than the largest SerialNo stored. For example, if the highest stored
        ' value is 41, the new account shows 42 until it is saved. OnSaving may assign a different
        ' number if the maximum has changed by then.
        SerialNo = 1 + Session.Evaluate(GetType(tblAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

        ' Writes the field directly rather than through the Active setter, so no change
        ' notification is raised for the default. Transaction on the next line goes through its
        ' setter instead.
        _active = True
        Transaction = True
    End Sub
    ''' <summary>
    ''' Changes made while IsLoading is true come from reading a stored row. Returning early keeps
    ''' loading from clearing classification or group and from rewriting report lines.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        If IsLoading Then Return
        Select Case propertyName
            ' Clearing the classification raises OnChanged for "tblAccountClassification", which
            ' then clears the group, so changing the type resets both lower levels. If the
            ' classification was already Nothing, SetPropertyValue sees no change, nothing
            ' cascades, and the group keeps its value.
            Case "tblAccountType"
                tblAccountClassification = Nothing
                ' Refilters the classification list for the new type. Nothing happens if
                ' AvailableClass has not been read yet, because the cached collection does not
                ' exist then.
                RefreshAvailableClass()
            Case "tblAccountClassification"
                tblAccountGroup = Nothing
                RefreshAvailableGroup()
            ' The four report-line cases below follow one pattern. When the reference is set and
            ' its Oid text differs from the literal compared, the line is fetched again through
            ' the session by Oid, and its tblAccountForReport is pointed at this account. Setting
            ' the reference to Nothing leaves the previously chosen line as it was.
            Case "tblActivity"
                If Not IsNothing(Me.tblActivity) Then
                    If Me.tblActivity.Oid.ToString <> ("00000000-0000-0000-0000-000000000000") Then
                        ' The object returned by FindObject is what gets modified. Whether that
                        ' change is saved depends on it belonging to the same session as this
                        ' account.
                        Session.FindObject(Of tblActivity)(CriteriaOperator.Parse("Oid = ? ", Me.tblActivity.Oid)).tblAccountForReport = Me
                    End If
                End If
            ' tblChangeOfNetAssets has no Association attribute, unlike the other three report
            ' references, but OnChanged handles it the same way.
            Case "tblChangeOfNetAssets"
                If Not IsNothing(Me.tblChangeOfNetAssets) Then
                    If Me.tblChangeOfNetAssets.Oid.ToString <> ("00000000-0000-0000-0000-000000000000") Then
                        Session.FindObject(Of tblChangeOfNetAssets)(CriteriaOperator.Parse("Oid = ? ", Me.tblChangeOfNetAssets.Oid)).tblAccountForReport = Me
                    End If
                End If
            Case "tblCashFlow"
                If Not IsNothing(Me.tblCashFlow) Then
                    If Me.tblCashFlow.Oid.ToString <> ("00000000-0000-0000-0000-000000000000") Then
                        Session.FindObject(Of tblCashFlow)(CriteriaOperator.Parse("Oid = ?", Me.tblCashFlow.Oid)).tblAccountForReport = Me
                    End If
                End If

            Case "tblBalanceSheet"
                If Not IsNothing(Me.tblBalanceSheet) Then
                    If Me.tblBalanceSheet.Oid.ToString <> ("00000000-0000-0000-0000-000000000000") Then
                        Session.FindObject(Of tblBalanceSheet)(CriteriaOperator.Parse("Oid = ? ", Me.tblBalanceSheet.Oid)).tblAccountForReport = Me
                    End If
                End If

        End Select
    End Sub
    ''' <summary>
    ''' A bank-account role other than None is held by one account at a time. When this account
    ''' is saved, every other account with the same role is reset to None. For example, if A is
    ''' CurrentAccount and B is then saved as CurrentAccount, A becomes None. OnSaving runs this
    ''' before the save is written, so those other accounts are saved with this one.
    ''' </summary>
    Private Sub ResetLinkedBankAccounts()
        ' A new collection is built on every call. Its criteria select all accounts whose
        ' BankAccountLinker equals this account's current value, and XPO loads them only when the
        ' loop enumerates them.
        LinkedBankAccounts = New XPCollection(Of FundAccountingSys.Module.tblAccount)(Session)
        LinkedBankAccounts.Criteria = CriteriaOperator.Parse(" [BankAccountLinker] = ?", BankAccountLinker)
        ' With role None (0), many accounts may share the value. The method returns before
        ' enumeration, so no query runs and nothing is reset.
        If BankAccountLinker = 0 Then Return
        For Each _account As FundAccountingSys.Module.tblAccount In LinkedBankAccounts
            ' Comparing Oid skips this account itself, which also appears in the result. Each
            ' other match is set back to None through its setter, so it is marked modified in this
            ' session.
            If _account.Oid <> Oid Then _account.BankAccountLinker = FundAccountingSys.Module.tblAccount.BankAccountLinkerList.None
        Next
    End Sub
    ''' <summary>
    ''' Both steps run after the base class's own saving logic. The serial-number step applies only
    ''' to objects not yet in the database, while the bank-role reset runs on every save, including
    ''' saves of existing accounts.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If Session.IsNewObject(Me) Then
            ' With no stored accounts, the value from AfterConstruction is kept. Otherwise the
            ' number is taken again from the current maximum. For example, an account created when
            ' the maximum was 41 was given 42; if another account has been stored as 42 since
            ' then, this one is saved as 43.
            If Session.Evaluate(GetType(tblAccount), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                SerialNo = 1 + Session.Evaluate(GetType(tblAccount), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
        ' Runs on every save, so re-saving an account that already holds a role clears that role
        ' on any other account that has gained it in the meantime.
        ResetLinkedBankAccounts()
    End Sub
    ''' <summary>
    ''' Values are stored as the enum's integer. ResetLinkedBankAccounts depends on this value both
    ''' for its query and for the early return on None.
    ''' </summary>
    Public Property BankAccountLinker() As BankAccountLinkerList
        Get
            Return _bankAccountLinker
        End Get
        Set(ByVal value As BankAccountLinkerList)
            SetPropertyValue("BankAccountLinker", _bankAccountLinker, value)
        End Set
    End Property
    ''' <summary>
    ''' Reassigned on every ResetLinkedBankAccounts call, so it only ever holds the last set of
    ''' same-role accounts found.
    ''' </summary>
    Dim LinkedBankAccounts As XPCollection(Of FundAccountingSys.Module.tblAccount)

    ''' <summary>
    ''' The check in ResetLinkedBankAccounts relies on None being the first member, value 0. It is
    ''' also the role of any account whose role was never set. Reordering members changes which
    ''' role a stored number means.
    ''' </summary>
    Public Enum BankAccountLinkerList
        None
        DeferredPaymentChecksAccount
        ChecksUnderCollectionAccount
        CurrentAccount
        SpecialAccount
        DepositsAccount
        SavingAccount
        OtherAccounts
    End Enum
    ''' <summary>
    ''' FatherID, AccountCode, Level, AccountType, AccountClassification, AccountGroup,
    ''' ChangeOfNetAssets and CashFlow are plain stored values. Nothing in this class fills or
    ''' checks them, and they are separate from the like-named reference properties.
    ''' </summary>
    Private _fatherID As String
    Public Property FatherID() As String
        Get
            Return _fatherID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("FatherID", _fatherID, value)
        End Set
    End Property

    Private _accountCode As String
    Public Property AccountCode() As String
        Get
            Return _accountCode
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountCode", _accountCode, value)
        End Set
    End Property

    ''' <summary>
    ''' Cache for AuditTrail. It stays Nothing until the property is first read.
    ''' </summary>
    Dim changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            ' Fetches the audit records once per instance through
            ' AuditedObjectWeakReference.GetAuditTrail. Later reads return the same collection and
            ' do not query again.
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property

    Private _level As Long

    Public Property Level() As Long
        Get
            Return _level
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("Level", _level, value)
        End Set
    End Property

    Private _accountType As String

    Public Property AccountType() As String
        Get
            Return _accountType
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountType", _accountType, value)
        End Set
    End Property

    Private _accountClassification As String

    Public Property AccountClassification() As String
        Get
            Return _accountClassification
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountClassification", _accountClassification, value)
        End Set
    End Property

    Private _accountGroup As String

    Public Property AccountGroup() As String
        Get
            Return _accountGroup
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountGroup", _accountGroup, value)
        End Set
    End Property

    ''' <summary>
    ''' Set to True for every new account in AfterConstruction. Loaded accounts keep their stored
    ''' value.
    ''' </summary>
    Private _transaction As Boolean

    Public Property Transaction() As Boolean
        Get
            Return _transaction
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Transaction", _transaction, value)
        End Set
    End Property

    Private _active As Boolean

    Public Property Active() As Boolean
        Get
            Return _active
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Active", _active, value)
        End Set
    End Property

    Private _changeOfNetAssets As String

    Public Property ChangeOfNetAssets() As String
        Get
            Return _changeOfNetAssets
        End Get
        Set(ByVal value As String)
            SetPropertyValue("ChangeOfNetAssets", _changeOfNetAssets, value)
        End Set
    End Property

    Private _cashFlow As String

    Public Property CashFlow() As String
        Get
            Return _cashFlow
        End Get
        Set(ByVal value As String)
            SetPropertyValue("CashFlow", _cashFlow, value)
        End Set
    End Property

    ''' <summary>
    ''' Each Association name must match the one on the other class's collection end. XPO pairs the
    ''' two ends by that string, and each link is stored only in this account's reference column.
    ''' </summary>
    <Association("tblAccounts-tblCostCenter")> _
    Public Property tblCostCenter() As tblCostCenter
        Get
            Return _tblCostCenter
        End Get
        Set(ByVal value As tblCostCenter)
            SetPropertyValue("tblCostCenter", _tblCostCenter, value)
        End Set
    End Property
    Private _tblCostCenter As tblCostCenter

    <Association("tblAccounts-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property
    Private _tblFund As tblFund

    <Association("tblAccounts-tblFundSource")> _
    Public Property tblFundSource() As tblfundSource
        Get
            Return _tblFundSource
        End Get
        Set(ByVal value As tblfundSource)
            SetPropertyValue("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Private _tblFundSource As tblfundSource

    <Association("tblAccounts-tblSector")> _
        Public Property tblSector() As tblSector
        Get
            Return _tblSector
        End Get
        Set(ByVal value As tblSector)
            SetPropertyValue("tblSector", _tblSector, value)
        End Set
    End Property
    Private _tblSector As tblSector


    ''' <summary>
    ''' Setting this reference also makes OnChanged point the chosen cash-flow line's
    ''' tblAccountForReport at this account. The same applies to tblChangeOfNetAssets,
    ''' tblBalanceSheet and tblActivity.
    ''' </summary>
    <Association("tblAccounts-tblCashFlow")> _
    Public Property tblCashFlow() As tblCashFlow
        Get
            Return _tblCashFlow
        End Get
        Set(ByVal value As tblCashFlow)
            SetPropertyValue("tblCashFlow", _tblCashFlow, value)
        End Set
    End Property
    Private _tblCashFlow As tblCashFlow

    Public Property tblChangeOfNetAssets() As tblChangeOfNetAssets
        Get
            Return _tblChangeOfNetAssets
        End Get
        Set(ByVal value As tblChangeOfNetAssets)
            SetPropertyValue("tblChangeOfNetAssets", _tblChangeOfNetAssets, value)
        End Set
    End Property
    Private _tblChangeOfNetAssets As tblChangeOfNetAssets

    <Association("tblAccounts-tblBalanceSheet")> _
    Public Property tblBalanceSheet() As tblBalanceSheet
        Get
            Return _tblBalanceSheet
        End Get
        Set(ByVal value As tblBalanceSheet)
            SetPropertyValue("tblBalanceSheet", _tblBalanceSheet, value)
        End Set
    End Property
    Private _tblBalanceSheet As tblBalanceSheet


    ''' <summary>
    ''' ImmediatePostData makes the XAF editor commit the value as soon as it changes. OnChanged
    ''' then clears the classification and refilters the lists while the user is still editing.
    ''' </summary>
    <Association("tblAccounts-tblAccountType")>
    <ImmediatePostData()>
    Public Property tblAccountType() As tblAccountType
        Get
            Return _tblAccountType
        End Get
        Set(ByVal value As tblAccountType)
            SetPropertyValue("tblAccountType", _tblAccountType, value)
        End Set
    End Property
    Private _tblAccountType As tblAccountType


    ''' <summary>
    ''' Group choices are limited by AvailableGroup to the selected classification. OnChanged clears
    ''' this reference whenever the classification changes.
    ''' </summary>
    <Association("tblAccounts-tblAccountGroup")>
    <ImmediatePostData()>
    Public Property tblAccountGroup() As tblAccountGroup
        Get
            Return _tblAccountGroup
        End Get
        Set(ByVal value As tblAccountGroup)
            SetPropertyValue("tblAccountGroup", _tblAccountGroup, value)
        End Set
    End Property
    Private _tblAccountGroup As tblAccountGroup

    <Association("tblAccounts-tblAccountClassification")>
    <ImmediatePostData()>
    Public Property tblAccountClassification() As tblAccountClassification
        Get
            Return _tblAccountClassification
        End Get
        Set(ByVal value As tblAccountClassification)
            SetPropertyValue("tblAccountClassification", _tblAccountClassification, value)
        End Set
    End Property
    Private _tblAccountClassification As tblAccountClassification


    <Association("tblAccounts-tblActivity")>
    Public Property tblActivity() As tblActivity
        Get
            Return _tblActivity
        End Get
        Set(ByVal value As tblActivity)
            SetPropertyValue("tblActivity", _tblActivity, value)
        End Set
    End Property
    Private _tblActivity As tblActivity

    ''' <summary>
    ''' A second reference to tblActivity under its own association name, so it is a separate link
    ''' from tblActivity. Only the tblActivity property writes the back-reference in OnChanged.
    ''' </summary>
    <Association("tblAccounts-tblActivityLink")>
    Public Property tblActivityLink() As tblActivity
        Get
            Return _tblActivityLink
        End Get
        Set(ByVal value As tblActivity)
            ' The field name differs from the declared field only in letter case, which Visual
            ' Basic ignores, so both names refer to the same backing field.
            SetPropertyValue("tblActivityLink", _tblActivitylink, value)
        End Set
    End Property
    Private _tblActivityLink As tblActivity


    ''' <summary>
    ''' The read-only collection properties below are the many ends of one-to-many associations.
    ''' GetCollection uses the property name as its key, so the string must match the property name.
    ''' </summary>
    <Association("tblObligationsHs-tblAccount")>
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property

    Private _accountDisplayIDName As String
    ''' <summary>
    ''' Rebuilt on every read and never stored, so it always reflects the current SerialNo and
    ''' NativeName. For example, SerialNo 42 and NativeName "Cash" give "00042 : Cash". The "00000"
    ''' format pads to five digits but does not truncate, so 123456 gives "123456 : Cash".
    ''' </summary>
    Public ReadOnly Property AccountDisplayIDName() As String
        Get
            _accountDisplayIDName = SerialNo.ToString("00000") + " : " + NativeName
            Return _accountDisplayIDName
        End Get
    End Property


    <Association("tblPaymentDs-tblAccount")>
    Public ReadOnly Property tblPaymentDs() As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property

    <Association("tblAccounts-tblProject")>
    Public Property tblProject() As tblProject
        Get
            Return _tblProject
        End Get
        Set(ByVal value As tblProject)
            SetPropertyValue("tblProject", _tblProject, value)
        End Set
    End Property
    Private _tblProject As tblProject


    <Association("tblObligationsDs-tblAccount")>
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property

    <Association("tblReceiptHs-tblAccount")>
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property


    <Association("tblSalesInvoiceDs-tblAccount")>
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property

    <Association("tblSalesInvoiceHs-tblAccount")>
    Public ReadOnly Property tblSalesInvoiceHs() As XPCollection(Of tblSalesInvoiceH)
        Get
            Return GetCollection(Of tblSalesInvoiceH)("tblSalesInvoiceHs")
        End Get
    End Property

    <Association("tblCreditNoteHs-tblAccount")>
    Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property

    <Association("tblCreditNoteDs-tblAccount")>
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property


    <Association("tblDebtNoteDs-tblAccount")>
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property

    <Association("tblJournalVoucherDs-tblAccount")>
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property

    <Association("tblReceiptDs-tblAccount")>
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property

    <Association("tblBankVoucherDs-tblAccount")>
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property


    <Association("tblPaymentHs-tblAccount")>
    Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property

    Private _accountID As String
    Public Property AccountID() As String
        Get
            Return _accountID
        End Get
        Set(ByVal value As String)
            SetPropertyValue("AccountID", _accountID, value)
        End Set
    End Property

    <Association("tblDebtNoteHs-tblAccount")>
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property

    ''' <summary>
    ''' Unlike its neighbours, this collection has no Association attribute on this property.
    ''' GetCollection still uses "tblSuppliers" as its key.
    ''' </summary>
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property

    <Association("tblBankVoucherHs-tblAccount")>
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property


    <Association("tblAccounts-tblConfChequeStatus")>
    Public Property tblConfChequeStatus() As tblConfChequeStatus
        Get
            Return _tblConfChequeStatus
        End Get
        Set(ByVal value As tblConfChequeStatus)
            SetPropertyValue("tblConfChequeStatus", _tblConfChequeStatus, value)
        End Set
    End Property
    Private _tblConfChequeStatus As tblConfChequeStatus

    ''' <summary>
    ''' Created on the first read of AvailableClass and then kept. Later reads and OnChanged only
    ''' replace its Criteria.
    ''' </summary>
    Dim fAvailableClass As XPCollection(Of tblAccountClassification)
    <Browsable(False)>
    Public ReadOnly Property AvailableClass() As XPCollection(Of tblAccountClassification)
        Get
            If fAvailableClass Is Nothing Then
                fAvailableClass = New XPCollection(Of tblAccountClassification)(Session)
            End If
            RefreshAvailableClass()
            Return fAvailableClass
        End Get
    End Property
    Private Sub RefreshAvailableClass()
        If fAvailableClass Is Nothing Then Return
        If Me.tblAccountType IsNot Nothing Then
            ' Keeps only classifications whose own tblAccountType has the same Oid as this
            ' account's type.
            fAvailableClass.Criteria = CriteriaOperator.Parse("[tblAccountType.Oid] = ?", Me.tblAccountType.Oid)
        Else
            ' With no type selected, the criteria are removed, so every classification in the
            ' session's data is listed.
            fAvailableClass.Criteria = Nothing
        End If
    End Sub


    Dim fAvailableGroup As XPCollection(Of tblAccountGroup)
    <Browsable(False)>
    Public ReadOnly Property AvailableGroup() As XPCollection(Of tblAccountGroup)
        Get
            If fAvailableGroup Is Nothing Then
                fAvailableGroup = New XPCollection(Of tblAccountGroup)(Session)
            End If
            RefreshAvailableGroup()
            Return fAvailableGroup
        End Get
    End Property
    ''' <summary>
    ''' Mirrors RefreshAvailableClass one level down. Groups are filtered by the selected
    ''' classification's Oid, and when no classification is selected the filter is removed and all
    ''' groups are listed.
    ''' </summary>
    Private Sub RefreshAvailableGroup()
        If fAvailableGroup Is Nothing Then Return
        If Me.tblAccountClassification IsNot Nothing Then
            fAvailableGroup.Criteria = CriteriaOperator.Parse("[tblAccountClassification.Oid] = ?", Me.tblAccountClassification.Oid)
        Else
            fAvailableGroup.Criteria = Nothing
        End If
    End Sub

    <Browsable(False)>
    Public ReadOnly Property HasDependencies() As Integer
        Get
            ' Evaluate returns an Object. The first result is converted with CType, and the later
            ' += lines rely on Visual Basic converting each returned Object when it is added.
            Dim count As Integer = CType(Session.Evaluate(GetType(tblFund), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("FundCAccount", Oid, BinaryOperatorType.Equal)), Integer)
            count += Session.Evaluate(GetType(tblFund), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("FundDAccount", Oid, BinaryOperatorType.Equal))
            count += Session.Evaluate(GetType(tblEmployee), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("tblAccountForReport", Oid, BinaryOperatorType.Equal))
            count += Session.Evaluate(GetType(tblEmployee), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("tblAccount", Oid, BinaryOperatorType.Equal))
            Return count
        End Get
    End Property

    Private _AvailableSubAccounts As XPCollection(Of tblSubAccount)
    ''' <summary>
    ''' A new collection is built on every read, with criteria selecting the sub-accounts whose
    ''' tblAccount is this account. Its contents load from the session when first enumerated.
    ''' </summary>
    Public ReadOnly Property AvailableSubAccounts() As XPCollection(Of tblSubAccount)
        Get
            _AvailableSubAccounts = New XPCollection(Of tblSubAccount)(Session)
            _AvailableSubAccounts.Criteria = CriteriaOperator.Parse("tblAccount = ?", Me.Oid)
            Return _AvailableSubAccounts
        End Get
    End Property

    ''' <summary>
    ''' Counts objects of type BasicDefinitionObject whose tblAccount equals this account's Oid,
    ''' again through one Evaluate query.
    ''' </summary>
    Public ReadOnly Property HasAccountRef() As Integer
        Get
            Dim count As Integer = CType(Session.Evaluate(GetType(BasicDefinitionObject), CriteriaOperator.Parse("COUNT()"), New BinaryOperator("tblAccount", Oid, BinaryOperatorType.Equal)), Integer)
            Return count
        End Get
    End Property

    ''' <summary>
    ''' Many-to-many end of PredefinedReportParameter.Accounts: the parameter sets this account
    ''' is in.
    ''' </summary>
    <Association("Accounts-PredefinedReportParameters")> _
    Public ReadOnly Property PredefinedReportParameters() As XPCollection(Of PredefinedReportParameter)
        Get
            Return GetCollection(Of PredefinedReportParameter)("PredefinedReportParameters")
        End Get
    End Property

    ''' <summary>
    ''' Many-to-many ends of the nine account lists of RevenueAccounts. Each list is its own
    ''' association, so each has its own collection here, named like the list.
    ''' </summary>
    <Association("RevenueAccounts-RevenueAccounts")> _
    Public ReadOnly Property RevenueAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("RevenueAccounts")
        End Get
    End Property

    ''' <summary>
    ''' All nine list ends use the element type RevenueAccounts. They differ only in their
    ''' association name and the matching key passed to GetCollection.
    ''' </summary>
    <Association("ExpensesAccounts-ExpensesAccounts")> _
    Public ReadOnly Property ExpensesAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("ExpensesAccounts")
        End Get
    End Property

    <Association("ProjectsAccounts-ProjectsAccounts")> _
    Public ReadOnly Property ProjectsAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("ProjectsAccounts")
        End Get
    End Property

    <Association("ExistingAccounts-ExistingAccounts")> _
    Public ReadOnly Property ExistingAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("ExistingAccounts")
        End Get
    End Property

    <Association("RequiredAccounts-RequiredAccounts")> _
    Public ReadOnly Property RequiredAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("RequiredAccounts")
        End Get
    End Property

    <Association("AssetsAccounts-AssetsAccounts")> _
    Public ReadOnly Property AssetsAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("AssetsAccounts")
        End Get
    End Property

    <Association("OtherAccounts-OtherAccounts")> _
    Public ReadOnly Property OtherAccounts() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("OtherAccounts")
        End Get
    End Property

    <Association("CashInBox-CashInBox")> _
    Public ReadOnly Property CashInBox() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("CashInBox")
        End Get
    End Property

    <Association("CashInBanks-CashInBanks")> _
    Public ReadOnly Property CashInBanks() As XPCollection(Of RevenueAccounts)
        Get
            Return GetCollection(Of RevenueAccounts)("CashInBanks")
        End Get
    End Property

    ''' <summary>
    ''' Backing field of OperationalAccount. Its Association name pairs it with the
    ''' OperationalAccounts list of the settings object.
    ''' </summary>
    Private _operationalAccount As tblChangeofNetAssetsGeneralSettings
    ''' <summary>
    ''' Reference ends of the three account lists of tblChangeofNetAssetsGeneralSettings
    ''' (OperationalAccounts, CapitalAccounts, NetOfAssestsInitialAccounts): an account set here
    ''' is listed there.
    ''' </summary>
    <Association("OperationalAccounts-OperationalAccount")> _
    Public Property OperationalAccount() As tblChangeofNetAssetsGeneralSettings
        Get
            Return _operationalAccount
        End Get
        Set(ByVal value As tblChangeofNetAssetsGeneralSettings)
            SetPropertyValue("OperationalAccount", _operationalAccount, value)
        End Set
    End Property

    Private _capitalAccount As tblChangeofNetAssetsGeneralSettings
    ''' <summary>
    ''' Works like OperationalAccount: setting it links this account to the settings object's
    ''' CapitalAccounts list through the association name, and clearing it removes it from that
    ''' list.
    ''' </summary>
    <Association("CapitalAccounts-CapitalAccount")> _
    Public Property CapitalAccount() As tblChangeofNetAssetsGeneralSettings
        Get
            Return _capitalAccount
        End Get
        Set(ByVal value As tblChangeofNetAssetsGeneralSettings)
            SetPropertyValue("CapitalAccount", _capitalAccount, value)
        End Set
    End Property

    Private _netOfAssestsInitialAccount As tblChangeofNetAssetsGeneralSettings
    ''' <summary>
    ''' The spelling "Assests" belongs to the association and property names, and must match the
    ''' settings class exactly for XPO to pair the two ends.
    ''' </summary>
    <Association("NetOfAssestsInitialAccounts-NetOfAssestsInitialAccount")> _
    Public Property NetOfAssestsInitialAccount() As tblChangeofNetAssetsGeneralSettings
        Get
            Return _netOfAssestsInitialAccount
        End Get
        Set(ByVal value As tblChangeofNetAssetsGeneralSettings)
            SetPropertyValue("NetOfAssestsInitialAccount", _netOfAssestsInitialAccount, value)
        End Set
    End Property

End Class
