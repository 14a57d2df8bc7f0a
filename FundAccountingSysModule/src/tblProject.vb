' Defines a project master record that links to its type, fund source, fund and currency, and is
' the one side of many detail and voucher associations. SerialNo is set to one past the current
' maximum on creation, and is recomputed on first save when rows already exist. ExpectedCost and
' the currency are kept in step: setting either one recomputes ExpectedCostLocal as the cost times
' the currency's CurrencyRate. Audit history is fetched on first access and then cached.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports System
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo

<DefaultClassOptions, XafDisplayName("Project")> _
Public Class tblProject
    Inherits BasicDefinitionObject

    ''' <summary>
    ''' Like the other simple fields, this flag is persisted through SetPropertyValue; the class
    ''' itself applies no rule to it.
    ''' </summary>
    Private _exceedFreeBalance As Boolean
    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _exceedFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("ExceedFreeBalance", _exceedFreeBalance, value)
        End Set
    End Property

    Private _calculateFreeBalance As Boolean
    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _calculateFreeBalance
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("CalculateFreeBalance", _calculateFreeBalance, value)
        End Set
    End Property


    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Evaluate runs over all tblProject rows with an empty criterion. With serials up to 12
    ''' stored, the new project gets 13. Another project can be saved before this one, which is why
    ''' OnSaving repeats the query.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        Me.SerialNo = 1 + Session.Evaluate(GetType(tblProject), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Renumbers only on the first save of a new project, and only when some project already
        ' exists. Edits to projects that are already saved keep their SerialNo.
        If Session.IsNewObject(Me) Then
            If Me.Session.Evaluate(GetType(tblProject), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.And()) > 0 Then
                Me.SerialNo = 1 + Me.Session.Evaluate(GetType(tblProject), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each association name on this class must match the attribute on the property of the other
    ''' class so that XPO treats both ends as one relationship. GetCollection returns the many side
    ''' of that relationship.
    ''' </summary>
    <Association("tblObligationsDs-tblProject")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property
    <Association("tblAccounts-tblProject")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    <Association("tblSalesInvoiceDs-tblProject")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property
    <Association("tblCreditNoteDs-tblProject")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property
    <Association("tblDebtNoteDs-tblProject")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblProject")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblProject")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    Private _startYear As Int32
    Public Property StartYear() As Int32
        Get
            Return _startYear
        End Get
        Set(value As Int32)
            SetPropertyValue("StartYear", _startYear, value)
        End Set
    End Property

    ''' <summary>
    ''' The amount is held in the currency chosen in tblCurrency, and ExpectedCostLocal holds the
    ''' converted value.
    ''' </summary>
    Private _expectedCost As Double
    Public Property ExpectedCost() As Double
        Get
            Return _expectedCost
        End Get
        Set(value As Double)
            ' With no currency set, the local amount is left as it was. With a currency, it is
            ' recomputed before the cost is stored: a cost of 1000 at a CurrencyRate of 3.75 gives
            ' 3750.
            If Not tblCurrency Is Nothing Then
                ExpectedCostLocal = value * tblCurrency.CurrencyRate
            End If
            SetPropertyValue(Of Double)("ExpectedCost", _expectedCost, value)
        End Set
    End Property

    ''' <summary>
    ''' This value is normally derived by the ExpectedCost and tblCurrency setters. This setter also
    ''' accepts a direct value, but the next change of cost or currency overwrites it.
    ''' </summary>
    Private _expectedCostLocal As Double
    Public Property ExpectedCostLocal() As Double
        Get
            Return _expectedCostLocal
        End Get

        Set(value As Double)
            SetPropertyValue(Of Double)("ExpectedCostLocal", _expectedCostLocal, value)
        End Set
    End Property


    <Association("tblReceiptHs-tblProject")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property
    <Association("tblReceiptDs-tblProject")> _
    Public ReadOnly Property tblReceiptDs() As XPCollection(Of tblReceiptD)
        Get
            Return GetCollection(Of tblReceiptD)("tblReceiptDs")
        End Get
    End Property

    ''' <summary>
    ''' Pairs with tblProjectType.tblProjects through the shared association name, so assigning a
    ''' type here also places the project in that type's collection.
    ''' </summary>
    <Association("tblProjects-tblProjectType")> _
    Public Property tblProjectType() As tblProjectType
        Get
            Return _tblProjectType
        End Get
        Set(value As tblProjectType)
            SetPropertyValue(Of tblProjectType)("tblProjectType", _tblProjectType, value)
        End Set
    End Property
    Private _tblProjectType As tblProjectType
    ''' <summary>
    ''' Audit rows are loaded on first access, and the same collection is returned on every later
    ''' call.
    ''' </summary>
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    <Association("tblOtherSubAccounts-tblProject")> _
    Public ReadOnly Property tblOtherSubAccounts() As XPCollection(Of tblOtherSubAccount)
        Get
            Return GetCollection(Of tblOtherSubAccount)("tblOtherSubAccounts")
        End Get
    End Property
    <Association("tblEmployees-tblProject")> _
    Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
        Get
            Return GetCollection(Of tblEmployee)("tblEmployees")
        End Get
    End Property
    ''' <summary>
    ''' Pairs with the matching association on tblFundSource, as tblCurrency and tblFund do with
    ''' their own classes.
    ''' </summary>
    <Association("tblProjects-tblFundSource")> _
    Public Property tblFundSource() As tblFundSource
        Get
            Return _tblFundSource
        End Get
        Set(value As tblFundSource)
            SetPropertyValue(Of tblFundSource)("tblFundSource", _tblFundSource, value)
        End Set
    End Property
    Private _tblFundSource As tblFundSource

    Private _start_Date As DateTime
    Public Property Start_Date() As DateTime
        Get
            Return _start_Date
        End Get
        Set(value As DateTime)
            SetPropertyValue("Start_Date", _start_Date, value)
        End Set
    End Property

    Private _end_Date As DateTime
    Public Property End_Date() As DateTime
        Get
            Return _end_Date
        End Get
        Set(value As DateTime)
            SetPropertyValue("End_Date", _end_Date, value)
        End Set
    End Property

    Private _ExcutingAgency As String
    Public Property ExcutingAgency() As String
        Get
            Return _ExcutingAgency
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("ExcutingAgency", _ExcutingAgency, value)
        End Set
    End Property
    <Association("tblProjects-tblCurrency")> _
    Public Property tblCurrency() As tblCurrency
        Get
            Return _tblCurrency
        End Get
        Set(value As tblCurrency)
            ' Uses the incoming currency's rate with the current ExpectedCost: on a cost of 200,
            ' changing from a rate of 1 to a rate of 3.75 moves the local amount from 200 to 750.
            ' Clearing the currency leaves the local amount unchanged.
            If Not value Is Nothing Then
                ExpectedCostLocal = (value.CurrencyRate * ExpectedCost)

            End If
            SetPropertyValue(Of tblCurrency)("tblCurrency", _tblCurrency, value)
        End Set
    End Property
    Private _tblCurrency As tblCurrency
    ''' <summary>
    ''' The association name pairs this reference with a project collection on tblFund.
    ''' </summary>
    <Association("tblProjects-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(value As tblFund)
            SetPropertyValue(Of tblFund)("tblFund", _tblFund, value)
        End Set
    End Property
    Private _tblFund As tblFund
    ''' <summary>
    ''' Many-to-many end of PredefinedReportParameter.Projects.
    ''' </summary>
    <Association("Projects-PredefinedReportParameters")> _
    Public ReadOnly Property PredefinedReportParameters() As XPCollection(Of PredefinedReportParameter)
        Get
            Return GetCollection(Of PredefinedReportParameter)("PredefinedReportParameters")
        End Get
    End Property

End Class
