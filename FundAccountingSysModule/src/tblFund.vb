' A fund definition built on BasicDefinitionObject, classified by fund type, group and sub group,
' and pointing at two accounts through FundDAccount and FundCAccount. Most members are collection
' ends of one-to-many associations. Their other ends are document header and detail rows
' (obligations, payments, receipts, notes, invoices and vouchers), along with accounts, sub
' accounts, suppliers, employees, projects, bank accounts and cheques. Serial numbering happens in
' two steps: a provisional number on construction and, for a new fund, a final one on save that
' also counts funds saved in the same transaction. Two stored boolean flags and a lazily cached
' audit trail complete the class.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
<DefaultClassOptions> _
<XafDisplayName("Fund")> _
Public Class tblFund
	Inherits BasicDefinitionObject
	Private _tblFundType As tblFundType
	''' <summary>
	''' The two account fields are declared together but back separate properties. Neither property
	''' carries an Association attribute, so XPO keeps them as plain references with no collection
	''' end.
	''' </summary>
	Private _fundDAccount, _fundCAccount As tblAccount
	Private _tblConfFundNoteStatus As tblConfFundNoteStatus
	Private _tblFundGroup As tblFundGroup

	Private _tblFundSubGroup As tblFundSubGroup
	''' <summary>
	''' ExceedFreeBalance and CalculateFreeBalance are stored through SetPropertyValue and start as
	''' False on a new fund.
	''' </summary>
	Private _exceedFreeBalance As Boolean


    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property
    Private _calculateFreeBalance As Boolean


    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property
    Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Provisional number from stored rows only: with a stored highest SerialNo of 10, a new
        ' fund shows 11 until it is saved.
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblFund), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only new funds are renumbered, and edits keep their number: one above the highest of
        ' the others stored or saved with it (from their sub group's window); with no others, 1.
        If Session.IsNewObject(Me) Then
            ' The Oid filter keeps this fund's own provisional number out of the in-transaction
            ' maximum. Example: the stored highest is 10 and this fund got 11 on construction.
            ' Without the filter the maximum would read 11 and the fund would be saved as 12; with
            ' it, the result is 11. If a second new fund in the same transaction already holds 11,
            ' this one becomes 12.
            Me.SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblFund)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub
    ''' <summary>
    ''' Lists accounts whose reference uses the association "tblAccounts-tblFund". It is separate
    ''' from FundDAccount and FundCAccount.
    ''' </summary>
    <Association("tblAccounts-tblFund")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Header (H) and detail (D) rows of each document type link to the fund through separate
    ''' associations. A document can therefore be tied to a fund at header level, line level or
    ''' both.
    ''' </summary>
    <Association("tblObligationsDs-tblFund")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property
    <Association("tblObligationsHs-tblFund")> _
    Public ReadOnly Property tblObligationsHs() As XPCollection(Of tblObligationsH)
        Get
            Return GetCollection(Of tblObligationsH)("tblObligationsHs")
        End Get
    End Property
    <Association("tblPaymentDs-tblFund")> _
    Public ReadOnly Property tblPaymentDs() As XPCollection(Of tblPaymentD)
        Get
            Return GetCollection(Of tblPaymentD)("tblPaymentDs")
        End Get
    End Property
    ''' <summary>
    ''' Group and sub group are independent references, and nothing here keeps them consistent with
    ''' each other.
    ''' </summary>
    <Association("tblFunds-tblFundSubGroup")> _
    Public Property tblFundSubGroup() As tblFundSubGroup
        Get
            Return _tblFundSubGroup
        End Get
        Set(ByVal value As tblFundSubGroup)
            SetPropertyValue(Of tblFundSubGroup)("tblFundSubGroup", _tblFundSubGroup, value)
        End Set
    End Property
    <Association("tblFunds-tblFundGroup")> _
    Public Property tblFundGroup() As tblFundGroup
        Get
            Return _tblFundGroup
        End Get
        Set(ByVal value As tblFundGroup)
            SetPropertyValue(Of tblFundGroup)("tblFundGroup", _tblFundGroup, value)
        End Set
    End Property
    <Association("tblSalesInvoiceDs-tblFund")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property
    <Association("tblSalesInvoiceHs-tblFund")> _
    Public ReadOnly Property tblSalesInvoiceHs() As XPCollection(Of tblSalesInvoiceH)
        Get
            Return GetCollection(Of tblSalesInvoiceH)("tblSalesInvoiceHs")
        End Get
    End Property
    <Association("tblCreditNoteHs-tblFund")> _
    Public ReadOnly Property tblCreditNoteHs() As XPCollection(Of tblCreditNoteH)
        Get
            Return GetCollection(Of tblCreditNoteH)("tblCreditNoteHs")
        End Get
    End Property
    <Association("tblCreditNoteDs-tblFund")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property

    <Association("tblDebtNoteHs-tblFund")> _
    Public ReadOnly Property tblDebtNoteHs() As XPCollection(Of tblDebtNoteH)
        Get
            Return GetCollection(Of tblDebtNoteH)("tblDebtNoteHs")
        End Get
    End Property
    <Association("tblDebtNoteDs-tblFund")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property
    <Association("tblSuppliers-tblFund")> _
    Public ReadOnly Property tblSuppliers() As XPCollection(Of tblSupplier)
        Get
            Return GetCollection(Of tblSupplier)("tblSuppliers")
        End Get
    End Property
    ''' <summary>
    ''' Reference end of the "tblFunds-tblConfFundNoteStatus" association. XPO adds the fund to the
    ''' status's collection when this is set.
    ''' </summary>
    <Association("tblFunds-tblConfFundNoteStatus")> _
    Public Property tblConfFundNoteStatus() As tblConfFundNoteStatus
        Get
            Return _tblConfFundNoteStatus
        End Get
        Set(ByVal value As tblConfFundNoteStatus)
            SetPropertyValue(Of tblConfFundNoteStatus)("tblConfFundNoteStatus", _tblConfFundNoteStatus, value)
        End Set
    End Property
    <Association("tblJournalVoucherDs-tblFund")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblReceiptDs-tblFund")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblFund")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    <Association("tblBankVoucherHs-tblFund")> _
    Public ReadOnly Property tblBankVoucherHs() As XPCollection(Of tblBankVoucherH)
        Get
            Return GetCollection(Of tblBankVoucherH)("tblBankVoucherHs")
        End Get
    End Property
    <Association("tblReceiptHs-tblFund")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property
    <Association("tblPaymentHs-tblFund")> _
    Public ReadOnly Property tblPaymentHs() As XPCollection(Of tblPaymentH)
        Get
            Return GetCollection(Of tblPaymentH)("tblPaymentHs")
        End Get
    End Property

    Public Property FundCAccount() As tblAccount
        Get
            Return _fundCAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("FundCAccount", _fundCAccount, value)
        End Set
    End Property

    Public Property FundDAccount() As tblAccount
        Get
            Return _fundDAccount
        End Get
        Set(ByVal value As tblAccount)
            SetPropertyValue(Of tblAccount)("FundDAccount", _fundDAccount, value)
        End Set
    End Property
    <Association("tblChequeses-tblFund")> _
    Public ReadOnly Property tblChequeses() As XPCollection(Of tblCheques)
        Get
            Return GetCollection(Of tblCheques)("tblChequeses")
        End Get
    End Property
    <Association("tblBankAccounts-tblFund")> _
    Public ReadOnly Property tblBankAccounts() As XPCollection(Of tblBankAccount)
        Get
            Return GetCollection(Of tblBankAccount)("tblBankAccounts")
        End Get
    End Property

    ''' <summary>
    ''' Fetched on first access and cached in changeHistory, so later reads return the same
    ''' collection.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    ''' <summary>
    ''' The fund's own type is set independently of its group's tblFundType, which uses the
    ''' association "tblFundGroups-tblFundType". No code here keeps the two equal.
    ''' </summary>
    <Association("tblFunds-tblFundType")> _
    Public Property tblFundType() As tblFundType
        Get
            Return _tblFundType
        End Get
        Set(ByVal value As tblFundType)
            SetPropertyValue(Of tblFundType)("tblFundType", _tblFundType, value)
        End Set
    End Property

    <Association("tblSubAccounts-tblFund")> _
    Public ReadOnly Property tblSubAccounts() As XPCollection(Of tblSubAccount)
        Get
            Return GetCollection(Of tblSubAccount)("tblSubAccounts")
        End Get
    End Property
    ''' <summary>
    ''' Collection end of tblEmployee.tblFund, so setting an employee's tblFund lists that employee
    ''' here.
    ''' </summary>
    <Association("tblEmployees-tblFund")> _
    Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
        Get
            Return GetCollection(Of tblEmployee)("tblEmployees")
        End Get
    End Property
    <Association("tblFundSources-tblFund")> _
    Public ReadOnly Property tblFundSources() As XPCollection(Of tblFundSource)
        Get
            Return GetCollection(Of tblFundSource)("tblFundSources")
        End Get
    End Property
    <Association("tblProjects-tblFund")> _
    Public ReadOnly Property tblProjects() As XPCollection(Of tblProject)
        Get
            Return GetCollection(Of tblProject)("tblProjects")
        End Get
    End Property

    ''' <summary>
    ''' Many-to-many end of PredefinedReportParameter.Funds.
    ''' </summary>
    <Association("Funds-PredefinedReportParameter")> _
    Public ReadOnly Property PredefinedReportParameters() As XPCollection(Of PredefinedReportParameter)
        Get
            Return GetCollection(Of PredefinedReportParameter)("PredefinedReportParameters")
        End Get
    End Property

End Class
