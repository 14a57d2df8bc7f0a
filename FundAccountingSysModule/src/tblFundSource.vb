' Defines a fund source record that numbers itself, links to one fund and one fund source type,
' and gathers the projects, accounts, receipts and detail lines that point at it. A serial number
' is proposed when the object is created and worked out again on its first save, so XPO's
' lifecycle runs these two steps in that order. The audit trail is fetched on first access and
' then held by the object.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base


<DefaultClassOptions> _
<XafDisplayName("Fund Source")> _
Public Class tblFundSource
    Inherits BasicDefinitionObject

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Proposes one more than the largest SerialNo of tblFundSource; the empty And() adds no
    ''' filter, so every record is considered and a new form shows a number before anything is
    ''' saved.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SerialNo = 1 + Session.Evaluate(GetType(tblFundSource), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        ' Only a first save renumbers; later saves of an existing record keep its SerialNo even if
        ' other numbers were issued since.
        If (Session.IsNewObject(Me)) Then
            ' Re-reads the maximum at save, so a record left open while others were saved
            ' still comes after them. If it was proposed as 8 and another 8 was saved
            ' meanwhile, this one becomes 9. The others saved with it (from their fund's
            ' window) count too; with no others, 1, as proposed at construction.
            SerialNo = 1 + Session.Evaluate(Session.GetClassInfo(GetType(tblFundSource)), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.Parse("Oid <> ?", Oid), PersistentCriteriaEvaluationBehavior.InTransaction)
        End If
    End Sub
    ''' <summary>
    ''' Reference end of the association with tblFund; the same association name must sit on the
    ''' collection side of the other class so XPO can pair the two ends.
    ''' </summary>
    Private _tblFund As tblFund
    <Association("tblFundSources-tblFund")> _
    Public Property tblFund() As tblFund
        Get
            Return _tblFund
        End Get
        Set(ByVal value As tblFund)
            SetPropertyValue("tblFund", _tblFund, value)
        End Set
    End Property

    ''' <summary>
    ''' Each read-only collection here is the many end of an association: the string passed to
    ''' GetCollection must equal the property name, and the attribute name must match the reference
    ''' property on the detail class.
    ''' </summary>
    <Association("tblProjects-tblFundSource")> _
    Public ReadOnly Property tblProjects() As XPCollection(Of tblProject)
        Get
            Return GetCollection(Of tblProject)("tblProjects")
        End Get
    End Property
    <Association("tblAccounts-tblFundSource")> _
    Public ReadOnly Property tblAccounts() As XPCollection(Of tblAccount)
        Get
            Return GetCollection(Of tblAccount)("tblAccounts")
        End Get
    End Property
    <Association("tblObligationsDs-tblFundSource")> _
    Public ReadOnly Property tblObligationsDs() As XPCollection(Of tblObligationsD)
        Get
            Return GetCollection(Of tblObligationsD)("tblObligationsDs")
        End Get
    End Property
    <Association("tblSalesInvoiceDs-tblFundSource")> _
    Public ReadOnly Property tblSalesInvoiceDs() As XPCollection(Of tblSalesInvoiceD)
        Get
            Return GetCollection(Of tblSalesInvoiceD)("tblSalesInvoiceDs")
        End Get
    End Property

    <Association("tblCreditNoteDs-tblFundSource")> _
    Public ReadOnly Property tblCreditNoteDs() As XPCollection(Of tblCreditNoteD)
        Get
            Return GetCollection(Of tblCreditNoteD)("tblCreditNoteDs")
        End Get
    End Property
    <Association("tblDebtNoteDs-tblFundSource")> _
    Public ReadOnly Property tblDebtNoteDs() As XPCollection(Of tblDebtNoteD)
        Get
            Return GetCollection(Of tblDebtNoteD)("tblDebtNoteDs")
        End Get
    End Property
    <Association("tblJournalVoucherDs-tblFundSource")> _
    Public ReadOnly Property tblJournalVoucherDs() As XPCollection(Of tblJournalVoucherD)
        Get
            Return GetCollection(Of tblJournalVoucherD)("tblJournalVoucherDs")
        End Get
    End Property
    <Association("tblBankVoucherDs-tblFundSource")> _
    Public ReadOnly Property tblBankVoucherDs() As XPCollection(Of tblBankVoucherD)
        Get
            Return GetCollection(Of tblBankVoucherD)("tblBankVoucherDs")
        End Get
    End Property
    Private _tblFundSourceType As tblFundSourceType

    ''' <summary>
    ''' Pairs with tblFundSourceType.tblFundSources through the shared name, so assigning a type
    ''' here is what lists this source in that type's collection.
    ''' </summary>
    <Association("tblFundSources-tblFundSourceType")> _
    Public Property tblFundSourceType() As tblFundSourceType
        Get
            Return _tblFundSourceType
        End Get
        Set(ByVal value As tblFundSourceType)
            SetPropertyValue("tblFundSourceType", _tblFundSourceType, value)
        End Set
    End Property
    Private changeHistory As XPCollection(Of AuditDataItemPersistent)
    <Association("tblReceiptHs-tblFundSource")> _
    Public ReadOnly Property tblReceiptHs() As XPCollection(Of tblReceiptH)
        Get
            Return GetCollection(Of tblReceiptH)("tblReceiptHs")
        End Get
    End Property
    ''' <summary>
    ''' The first read asks AuditedObjectWeakReference for this object's audit records and caches
    ''' them in changeHistory; later reads return that same collection without a new query.
    ''' </summary>
    Public ReadOnly Property AuditTrail() As XPCollection(Of AuditDataItemPersistent)
        Get
            If changeHistory Is Nothing Then
                changeHistory = AuditedObjectWeakReference.GetAuditTrail(Session, Me)
            End If
            Return changeHistory
        End Get
    End Property
    ''' <summary>
    ''' SetPropertyValue compares the old and new values and marks the object modified, so the next
    ''' save writes the flag.
    ''' </summary>
    Private _ExceedFreeBalance As Boolean
    Public Property ExceedFreeBalance() As Boolean
        Get
            Return _ExceedFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("ExceedFreeBalance", _ExceedFreeBalance, value)
        End Set
    End Property

    Private _CalculateFreeBalance As Boolean
    Public Property CalculateFreeBalance() As Boolean
        Get
            Return _CalculateFreeBalance
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("CalculateFreeBalance", _CalculateFreeBalance, value)
        End Set
    End Property

End Class
