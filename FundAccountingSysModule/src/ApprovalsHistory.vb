' A view controller offering ten popup actions, each showing the approval history of the document
' open in the current view. Every handler follows one pattern when its popup is about to open. It
' makes a new object space, builds a collection of that document type's status records, and
' filters it to rows whose back-reference matches the current header's Oid. It then sets a list
' view over that collection as the popup content. The handlers share no state, so each popup is
' built from scratch on every invocation.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Data.Filtering 'Set Listview Criteria
Imports DevExpress.XtraEditors.Repository

Partial Public Class ApprovalsHistory
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' InitializeComponent must run first so the components container holds the designer-created
    ''' actions, which RegisterActions then passes to the framework; the Handles clauses below
    ''' depend on those actions existing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Adds nothing to base activation; all history views are built lazily, only when a popup
    ''' action is invoked.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    Private Sub ApprovalsJournalVoucherHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsJournalVoucherHistory.CustomizePopupWindowParams
        ' A separate object space reads status rows as stored in the database, so unsaved edits in
        ' the parent view's object space are not reflected in the popup.
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblJournalVoucherDocStatus))
        Dim CurrentRow As tblJournalVoucherH
        ' Precondition: the current object must be a journal voucher header; another type makes
        ' CType throw, and with no current object the Oid access below fails.
        CurrentRow = CType(View.CurrentObject, tblJournalVoucherH)
        ' Batching the criteria change between Begin and End lets the collection apply the filter
        ' once, not reload for each intermediate edit.
        cs.BeginUpdateCriteria()
        ' The entry key is the property name. BinaryOperator defaults to Equal, so only status
        ' rows whose tblJournalVoucherH reference equals the current header's Oid remain, and a
        ' header with no status rows gives an empty list.
        cs.Criteria.Add("tblJournalVoucherH", New BinaryOperator("tblJournalVoucherH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        ' The popup uses the model's default list view for the status type, so columns and sorting
        ' come from the model. The True argument creates it as a root view, which owns the object space.
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblJournalVoucherDocStatus)), cs, True)
    End Sub

    ''' <summary>
    ''' Same pattern for bank vouchers: status rows of tblBankVoucherDocStatus whose tblBankVoucherH
    ''' property matches the current bank voucher header.
    ''' </summary>
    Private Sub ApprovalsBankVoucherHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsBankVoucherHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblBankVoucherDocStatus))
        Dim CurrentRow As tblBankVoucherH
        CurrentRow = CType(View.CurrentObject, tblBankVoucherH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblBankVoucherH", New BinaryOperator("tblBankVoucherH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        ' The list view id is looked up from the model for the status type, so changing that
        ' type's default list view changes this popup's columns.
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblBankVoucherDocStatus)), cs, True)

    End Sub

    ''' <summary>
    ''' Receipts: filters tblReceiptDocStatus by its tblReceiptH reference; the current object must
    ''' be a tblReceiptH.
    ''' </summary>
    Private Sub ApprovalsReceiptHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsReceiptHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblReceiptDocStatus))
        Dim CurrentRow As tblReceiptH
        CurrentRow = CType(View.CurrentObject, tblReceiptH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblReceiptH", New BinaryOperator("tblReceiptH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblReceiptDocStatus)), cs, True)

    End Sub

    ''' <summary>
    ''' Payments: the current object must be a tblPaymentH, and its Oid selects the matching
    ''' tblPaymentDocStatus rows.
    ''' </summary>
    Private Sub ApprovalsPaymentHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsPaymentHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblPaymentDocStatus))
        Dim CurrentRow As tblPaymentH
        CurrentRow = CType(View.CurrentObject, tblPaymentH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblPaymentH", New BinaryOperator("tblPaymentH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblPaymentDocStatus)), cs, True)

    End Sub

    ''' <summary>
    ''' The status type is spelled tblDeditNoteDocStatus while header and filter property use
    ''' tblDebtNoteH; both names must match the persistent classes exactly, or the type or criteria
    ''' property is not found.
    ''' </summary>
    Private Sub ApprovalsDebitHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsDebitHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblDeditNoteDocStatus))
        Dim CurrentRow As tblDebtNoteH
        CurrentRow = CType(View.CurrentObject, tblDebtNoteH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblDebtNoteH", New BinaryOperator("tblDebtNoteH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDeditNoteDocStatus)), cs, True)

    End Sub

    ''' <summary>
    ''' Credit notes: tblCreditNoteDocStatus rows are filtered by the tblCreditNoteH reference equal
    ''' to the current header's Oid.
    ''' </summary>
    Private Sub ApprovalsCreditHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsCreditHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblCreditNoteDocStatus))
        Dim CurrentRow As tblCreditNoteH
        CurrentRow = CType(View.CurrentObject, tblCreditNoteH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblCreditNoteH", New BinaryOperator("tblCreditNoteH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblCreditNoteDocStatus)), cs, True)

    End Sub

    ''' <summary>
    ''' Sales invoices: the current tblSalesInvoiceH selects its tblSalesInvoiceDocStatus rows
    ''' through the identically named reference property.
    ''' </summary>
    Private Sub ApprovalsSalesInvoiceHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsSalesInvoiceHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblSalesInvoiceDocStatus))
        Dim CurrentRow As tblSalesInvoiceH
        CurrentRow = CType(View.CurrentObject, tblSalesInvoiceH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblSalesInvoiceH", New BinaryOperator("tblSalesInvoiceH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblSalesInvoiceDocStatus)), cs, True)
    End Sub

    ''' <summary>
    ''' Here the header type is plural (tblObligationsH) while the status type is singular, and the
    ''' criteria property follows the header's name, tblObligationsH.
    ''' </summary>
    Private Sub ApprovalsObligationHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsObligationHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblObligationDocStatus))
        Dim CurrentRow As tblObligationsH
        CurrentRow = CType(View.CurrentObject, tblObligationsH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblObligationsH", New BinaryOperator("tblObligationsH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblObligationDocStatus)), cs, True)
    End Sub

    ''' <summary>
    ''' Complex payments: tblComplexPaymentDocStatus rows are matched on tblComplexPaymentH against
    ''' the current header's Oid.
    ''' </summary>
    Private Sub ApprovalsComPaymentHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsComPaymentHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblComplexPaymentDocStatus))
        Dim CurrentRow As tblComplexPaymentH
        CurrentRow = CType(View.CurrentObject, tblComplexPaymentH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblComplexPaymentH", New BinaryOperator("tblComplexPaymentH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblComplexPaymentDocStatus)), cs, True)
    End Sub

    ''' <summary>
    ''' Complex receipts: same flow, requiring a tblComplexReceiptH as the current object and
    ''' listing its tblComplexReceiptDocStatus rows.
    ''' </summary>
    Private Sub ApprovalsComReceiptHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovalsComReceiptHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        Dim cs As New CollectionSource(os, GetType(tblComplexReceiptDocStatus))
        Dim CurrentRow As tblComplexReceiptH
        CurrentRow = CType(View.CurrentObject, tblComplexReceiptH)
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("tblComplexReceiptH", New BinaryOperator("tblComplexReceiptH", CurrentRow.Oid))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblComplexReceiptDocStatus)), cs, True)
    End Sub
End Class
