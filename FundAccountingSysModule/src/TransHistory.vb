' Each popup action in this view controller shows the detail history of the voucher selected in
' the current view. A handler opens a new object space, filters tblDataBaseDetail rows by the
' selected header's SerialNo and one fixed VoucherName literal, and returns that list as the
' popup's view. The handlers share no state and differ only in the header type they cast to and
' the literal they match. Each one needs View.CurrentObject to be of its header type: any other
' type makes CType throw, and Nothing makes the SerialNo read throw.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions

Partial Public Class TransHistory
    Inherits ViewController

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' RegisterActions takes the components container that InitializeComponent fills, so it
        ' must come after that call, or the popup actions would not be registered.
        RegisterActions(components)
    End Sub


    ''' <summary>
    ''' Runs when the popup for TransJournalVoucherHistory is being built. The window shows only the
    ''' list view assigned to e.View here.
    ''' </summary>
    Private Sub TransJournalVoucherHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransJournalVoucherHistory.CustomizePopupWindowParams
        ' A fresh object space keeps the popup's loaded objects apart from the current view's
        ' object space. The root list view created below owns it.
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        ' The collection is bound to tblDataBaseDetail, not to the header type, so the popup lists
        ' detail rows whose SerialNo matches the header's.
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblJournalVoucherH = CType(View.CurrentObject, tblJournalVoucherH)

        ' Begin/EndUpdateCriteria bracket both Adds, so the collection applies the combined filter
        ' once instead of after each key.
        CS.BeginUpdateCriteria()
        ' Criteria entries under separate keys are ANDed, and BinaryOperator's default is
        ' equality. A header with SerialNo 15 loads only rows where SerialNo = 15 and VoucherName
        ' = 'Journal Voucher'.
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        ' The match is exact, so a row whose VoucherName differs in spelling, spacing or case from
        ' this literal is left out.
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Journal Voucher"))

        CS.EndUpdateCriteria()
        ' The list view id is the model's default for tblDataBaseDetail, so its columns come from
        ' the application model. True creates it as a root view, which disposes objspace when it closes.
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Same steps as the journal handler, casting to tblBankVoucherH and matching VoucherName "Bank
    ''' Voucher".
    ''' </summary>
    Private Sub TransBankVoucherHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransBankVoucherHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        ' The cast ties this handler to views whose current object is a tblBankVoucherH.
        Dim CurObj As tblBankVoucherH = CType(View.CurrentObject, tblBankVoucherH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Bank Voucher"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Receipt history: tblReceiptH headers, matched against the literal "Receipt".
    ''' </summary>
    Private Sub TransReceiptHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransReceiptHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblReceiptH = CType(View.CurrentObject, tblReceiptH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Receipt"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Payment history: tblPaymentH headers, matched against the literal "Payment".
    ''' </summary>
    Private Sub TransPaymentHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransPaymentHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblPaymentH = CType(View.CurrentObject, tblPaymentH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Payment"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Debit note history: tblDebtNoteH headers, matched against the VoucherName literal below
    ''' exactly as written.
    ''' </summary>
    Private Sub TransDebitHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransDebitHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblDebtNoteH = CType(View.CurrentObject, tblDebtNoteH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        ' Only detail rows stored with exactly "DebeitNote" appear for a debit note header.
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "DebeitNote"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Credit note history: tblCreditNoteH headers, matched against the literal "Credit".
    ''' </summary>
    Private Sub TransCreditHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransCreditHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblCreditNoteH = CType(View.CurrentObject, tblCreditNoteH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Credit"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Sales invoice history: tblSalesInvoiceH headers, matched against "SalesInvoice", written
    ''' without a space.
    ''' </summary>
    Private Sub TransSalesInvoiceHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransSalesInvoiceHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblSalesInvoiceH = CType(View.CurrentObject, tblSalesInvoiceH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "SalesInvoice"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Obligation history: tblObligationsH headers, matched against the literal "Obligation".
    ''' </summary>
    Private Sub TransObligationHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransObligationHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblObligationsH = CType(View.CurrentObject, tblObligationsH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "Obligation"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Complex payment history: tblComplexPaymentH headers, matched against "ComplexPayment".
    ''' </summary>
    Private Sub TransComPaymentHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransComPaymentHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        ' Both SerialNo and VoucherName must match, because SerialNo alone could return detail
        ' rows that belong to other voucher kinds.
        Dim CurObj As tblComplexPaymentH = CType(View.CurrentObject, tblComplexPaymentH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "ComplexPayment"))

        CS.EndUpdateCriteria()
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
    ''' <summary>
    ''' Complex receipt history: tblComplexReceiptH headers, matched against "ComplexReceipt".
    ''' </summary>
    Private Sub TransComReceiptsHistoryAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles TransComReceiptsHistory.CustomizePopupWindowParams
        Dim objspace As IObjectSpace = Application.CreateObjectSpace()
        Dim CS As New CollectionSource(objspace, GetType(tblDataBaseDetail))
        Dim CurObj As tblComplexReceiptH = CType(View.CurrentObject, tblComplexReceiptH)

        CS.BeginUpdateCriteria()
        CS.Criteria.Add("SerialNo", New BinaryOperator("SerialNo", CurObj.SerialNo))
        CS.Criteria.Add("VoucherName", New BinaryOperator("VoucherName", "ComplexReceipt"))

        CS.EndUpdateCriteria()
        ' As in each handler, the list view uses the model's default tblDataBaseDetail list view,
        ' so every popup shows the same columns and differs only in the filter.
        e.View = Application.CreateListView(Application.FindListViewId(GetType(tblDataBaseDetail)), CS, True)
    End Sub
End Class
