' Turns toolbar actions into report previews. Each Execute handler finds a stored report
' definition in the current object space by matching its name against a fixed string. It then
' hands the definition to the report service controller fetched from the hosting frame, which
' opens the preview. Handlers tied to a single record narrow the report to that record, either by
' passing criteria to the service or by loading the report themselves and setting its filter
' string. The two choice actions pick the report from the chosen item's caption, so captions and
' stored report names must match exactly.
Imports DevExpress.ExpressApp
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Model
Imports DevExpress.XtraEditors
Imports RMISSystem.Module.RMISFilterObject
Imports DevExpress.Data
Public Class REPORTS_ACTIONS_ViewController

    Public Sub New()
        InitializeComponent()
        ' RegisterActions runs after InitializeComponent so that the actions set up there are
        ' already in components when they are registered with this controller.
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub
    ''' <summary>
    ''' FindObject returns the report whose Name equals the given text exactly. ShowPreview then
    ''' opens it without extra criteria, so the report shows whatever its own stored filter selects.
    ''' </summary>
    Private Sub BillsReportsAction_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BillsReportsAction.Execute
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "BILLS_REPORT"))
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
    End Sub
    ''' <summary>
    ''' Same lookup-and-preview pattern as the bills report, keyed on the name Readings.
    ''' </summary>
    Private Sub READINGS_REPORT_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles READINGS_REPORT.Execute
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "Readings"))
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
    End Sub
    ''' <summary>
    ''' Same lookup-and-preview pattern, keyed on the name RVC2.
    ''' </summary>
    Private Sub Customer_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles Customer.Execute
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "RVC2"))
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
    End Sub
    ''' <summary>
    ''' Dispatches on the selected item's caption using String.Equals, which is an ordinal,
    ''' case-sensitive comparison; a caption that matches no branch does nothing.
    ''' </summary>
    Private Sub CustomerReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs) Handles CustomerReports.Execute
        Dim Customer = TryCast(Me.View.CurrentObject, RMISSystem.Module.tblRMISCustomer)
        If e.SelectedChoiceActionItem.Caption.Equals("كشف إشتراكات المكلف") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "CustomerAgreements"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("كشف ديون المكلف") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "CustomerDebts"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("كشف حساب المكلف") Then
            ' This branch uses the ReportsV2 module instead. The definition is matched on
            ' DisplayName rather than Name, and the V2 service previews a storage handle, not the
            ' ReportData object.
            Dim accountsReport = ObjectSpace.FindObject(Of DevExpress.Persistent.BaseImpl.ReportDataV2)(New DevExpress.Data.Filtering.BinaryOperator("DisplayName", "CAccounts"))
            ' The handle identifies the stored report container, which is what the V2 service
            ' controller's ShowPreview takes.
            Dim reportHandle = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.GetReportContainerHandle(accountsReport)
            Me.Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController).ShowPreview(reportHandle)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("كشف حساب مكلف - مفصل") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "AccountsTest"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("أرصدة المكلفين حسب الإيراد") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "CustomerDebits-Details"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        End If
    End Sub
    ''' <summary>
    ''' Previews the credit-note report for the header record currently shown in the view.
    ''' </summary>
    Private Sub CreditNoteReport_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreditNoteReport.Execute
        Dim CreditNote = TryCast(Me.View.CurrentObject, RMISSystem.Module.tblRMISCreditNoteH)
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "CreditNoteReport"))
        ' The criteria's ? placeholder is bound to the current note's serial number as a string,
        ' so the report's data is cut down to rows whose SerialNo equals it; for example, serial
        ' 15 gives SerialNo = '15'.
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report, DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = ?", CreditNote.SerialNo.ToString))
    End Sub
    Private Sub DebitNoteReport_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DebitNoteReport.Execute
        Dim DebitNote = TryCast(Me.View.CurrentObject, RMISSystem.Module.tblRMISDebitNoteH)
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "DebitNoteReport"))
        ' Same narrowing as the credit-note preview, by the current debit note's serial number.
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report, DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = ?", DebitNote.SerialNo.ToString))
    End Sub
    ''' <summary>
    ''' Unlike the service-based handlers above, this one loads and drives the report itself so it
    ''' can set a filter string directly.
    ''' </summary>
    Private Sub RequestReport_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RequestReport.Execute
        Dim Request = CType(Me.View.CurrentObject, RMISSystem.Module.tblRMISRequests)
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "Request_Report"))
        ' LoadReport builds the report from its stored definition against this controller's
        ' ObjectSpace, so its data comes from the same session as the current view.
        Dim reportX = CType(report.LoadReport(Me.ObjectSpace), DevExpress.ExpressApp.Reports.XafReport)
        ' The filter restricts the report to the current record's Oid. It must be set before
        ' CreateDocument, because the pages are generated from the data as filtered at that
        ' moment.
        reportX.FilterString = "Oid = '" + Request.Oid.ToString + "'"
        reportX.CreateDocument()
        ' Shows the pages already produced by CreateDocument.
        reportX.ShowPreview()
    End Sub

    Private Sub ObjectSaved(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Previews the report named FundTransaction1 without any record filter.
    ''' </summary>
    Private Sub FundTransactionAction_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles FundTransactionAction.Execute
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "FundTransaction1"))
        Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
    End Sub

    ''' <summary>
    ''' Same load, filter, generate and preview sequence as the request report, applied to the
    ''' revenue invoice currently shown.
    ''' </summary>
    Private Sub PrintInvoice_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles PrintInvoice.Execute
        Dim RevInvoice = CType(Me.View.CurrentObject, RMISSystem.Module.tblRMISRevenueInvoiceH)
        Dim report As ReportData = Nothing
        report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "InvoiceReport"))
        ' The loaded report is cast to XafReport to reach FilterString, CreateDocument and
        ' ShowPreview.
        Dim reportX = CType(report.LoadReport(Me.ObjectSpace), DevExpress.ExpressApp.Reports.XafReport)
        reportX.FilterString = "Oid = '" + RevInvoice.Oid.ToString + "'"
        reportX.CreateDocument()
        reportX.ShowPreview()
    End Sub

    ''' <summary>
    ''' Each branch looks up a report whose stored Name is the caption text itself, so renaming
    ''' either the choice item or the report breaks the match.
    ''' </summary>
    Private Sub RequestReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs) Handles RequestReports.Execute
        If e.SelectedChoiceActionItem.Caption.Equals("تقرير مطالبات - فاتورة") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "تقرير مطالبات - فاتورة"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("تقرير مطالبات - إيراد 1") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "تقرير مطالبات - إيراد 1"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Caption.Equals("تقرير مطالبات - إيراد 2") Then
            Dim report As ReportData = Nothing
            report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "تقرير مطالبات - إيراد 2"))
            Me.Frame.GetController(Of DevExpress.ExpressApp.Reports.ReportServiceController).ShowPreview(report)
        End If
    End Sub
End Class
