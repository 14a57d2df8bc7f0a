Partial Class REPORTS_ACTIONS_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    'Can be modified using the Component Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChoiceActionItem1 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem2 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem3 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem4 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem5 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem6 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem7 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Dim ChoiceActionItem8 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Me.Customer = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CustomerReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.CreditNoteReport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DebitNoteReport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RequestReport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RequestReports = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        Me.BillsReportsAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.READINGS_REPORT = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.FundTransactionAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.PrintInvoice = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'Customer
        '
        Me.Customer.Caption = "كشف رزمة المكلف"
        Me.Customer.ConfirmationMessage = Nothing
        Me.Customer.Id = "Customer"
        Me.Customer.ImageName = "BO_Report"
        Me.Customer.TargetViewId = "RMISSystem.Module.RMISReceiptVoucherH_ListView"
        Me.Customer.ToolTip = Nothing
        '
        'CustomerReports
        '
        Me.CustomerReports.Caption = "تقارير المكلفين"
        Me.CustomerReports.ConfirmationMessage = Nothing
        Me.CustomerReports.Id = "CustomerReports"
        Me.CustomerReports.ImageName = "BO_Report"
        ChoiceActionItem1.Caption = "كشف إشتراكات المكلف"
        ChoiceActionItem1.ImageName = Nothing
        ChoiceActionItem1.Shortcut = Nothing
        ChoiceActionItem1.ToolTip = Nothing
        ChoiceActionItem2.Caption = "كشف ديون المكلف"
        ChoiceActionItem2.ImageName = Nothing
        ChoiceActionItem2.Shortcut = Nothing
        ChoiceActionItem2.ToolTip = Nothing
        ChoiceActionItem3.Caption = "كشف حساب المكلف"
        ChoiceActionItem3.ImageName = Nothing
        ChoiceActionItem3.Shortcut = Nothing
        ChoiceActionItem3.ToolTip = Nothing
        ChoiceActionItem4.Caption = "كشف حساب مكلف - مفصل"
        ChoiceActionItem4.ImageName = Nothing
        ChoiceActionItem4.Shortcut = Nothing
        ChoiceActionItem4.ToolTip = Nothing
        ChoiceActionItem5.Caption = "أرصدة المكلفين حسب الإيراد"
        ChoiceActionItem5.ImageName = Nothing
        ChoiceActionItem5.Shortcut = Nothing
        ChoiceActionItem5.ToolTip = Nothing
        Me.CustomerReports.Items.Add(ChoiceActionItem1)
        Me.CustomerReports.Items.Add(ChoiceActionItem2)
        Me.CustomerReports.Items.Add(ChoiceActionItem3)
        Me.CustomerReports.Items.Add(ChoiceActionItem4)
        Me.CustomerReports.Items.Add(ChoiceActionItem5)
        Me.CustomerReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.CustomerReports.TargetViewId = "RMISFilterObject_DetailView"
        Me.CustomerReports.ToolTip = Nothing
        '
        'CreditNoteReport
        '
        Me.CreditNoteReport.Caption = "طباعة الإشعار الدائن"
        Me.CreditNoteReport.Category = "View"
        Me.CreditNoteReport.ConfirmationMessage = Nothing
        Me.CreditNoteReport.Id = "CreditNoteReport"
        Me.CreditNoteReport.ImageName = "BO_Report"
        Me.CreditNoteReport.TargetViewId = "tblRMISCreditNoteH_DetailView"
        Me.CreditNoteReport.ToolTip = Nothing
        '
        'DebitNoteReport
        '
        Me.DebitNoteReport.Caption = "طباعة الإشعار المدين"
        Me.DebitNoteReport.Category = "View"
        Me.DebitNoteReport.ConfirmationMessage = Nothing
        Me.DebitNoteReport.Id = "DebitNoteReport"
        Me.DebitNoteReport.ImageName = "BO_Report"
        Me.DebitNoteReport.TargetViewId = "tblRMISDebitNoteH_DetailView"
        Me.DebitNoteReport.ToolTip = Nothing
        '
        'RequestReport
        '
        Me.RequestReport.Caption = "تقرير المطالبات"
        Me.RequestReport.Category = "View"
        Me.RequestReport.ConfirmationMessage = Nothing
        Me.RequestReport.Id = "RequestReport"
        Me.RequestReport.ImageName = "BO_Report"
        Me.RequestReport.TargetViewId = "tblRMISRequests_ListView"
        Me.RequestReport.ToolTip = Nothing
        '
        'RequestReports
        '
        Me.RequestReports.Caption = "تقارير المطالبات"
        Me.RequestReports.ConfirmationMessage = Nothing
        Me.RequestReports.Id = "RequestReports"
        Me.RequestReports.ImageName = "BO_Report"
        ChoiceActionItem6.Caption = "تقرير مطالبات - فاتورة"
        ChoiceActionItem6.ImageName = Nothing
        ChoiceActionItem6.Shortcut = Nothing
        ChoiceActionItem6.ToolTip = Nothing
        ChoiceActionItem7.Caption = "تقرير مطالبات - إيراد 1"
        ChoiceActionItem7.ImageName = Nothing
        ChoiceActionItem7.Shortcut = Nothing
        ChoiceActionItem7.ToolTip = Nothing
        ChoiceActionItem8.Caption = "تقرير مطالبات - إيراد 2"
        ChoiceActionItem8.ImageName = Nothing
        ChoiceActionItem8.Shortcut = Nothing
        ChoiceActionItem8.ToolTip = Nothing
        Me.RequestReports.Items.Add(ChoiceActionItem6)
        Me.RequestReports.Items.Add(ChoiceActionItem7)
        Me.RequestReports.Items.Add(ChoiceActionItem8)
        Me.RequestReports.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.RequestReports.TargetViewId = "tblRMISRequests_DetailView"
        Me.RequestReports.ToolTip = Nothing
        '
        'BillsReportsAction
        '
        Me.BillsReportsAction.Caption = "طباعة الفواتير"
        Me.BillsReportsAction.Category = "View"
        Me.BillsReportsAction.ConfirmationMessage = Nothing
        Me.BillsReportsAction.Id = "BillsReportsAction"
        Me.BillsReportsAction.ImageName = "BO_Report"
        Me.BillsReportsAction.TargetObjectType = GetType(BIS_BILL_HEADER)
        Me.BillsReportsAction.TargetViewId = ""
        Me.BillsReportsAction.ToolTip = Nothing
        '
        'READINGS_REPORT
        '
        Me.READINGS_REPORT.Caption = "تقرير القراءات"
        Me.READINGS_REPORT.Category = "View"
        Me.READINGS_REPORT.ConfirmationMessage = Nothing
        Me.READINGS_REPORT.Id = "READINGS_REPORT"
        Me.READINGS_REPORT.ImageName = "BO_Report"
        Me.READINGS_REPORT.TargetObjectType = GetType(BIS_CYCLES)
        Me.READINGS_REPORT.ToolTip = Nothing
        '
        'FundTransactionAction
        '
        Me.FundTransactionAction.Caption = "طباعة الإرسالية"
        Me.FundTransactionAction.Category = "View"
        Me.FundTransactionAction.ConfirmationMessage = Nothing
        Me.FundTransactionAction.Id = "FundTransactionAction"
        Me.FundTransactionAction.ImageName = "BO_Report"
        Me.FundTransactionAction.TargetObjectType = GetType(RMISSystem.Module.RMISFundTransaction)
        Me.FundTransactionAction.ToolTip = Nothing
        '
        'PrintInvoice
        '
        Me.PrintInvoice.Caption = "طباعة الفاتورة"
        Me.PrintInvoice.Category = "View"
        Me.PrintInvoice.ConfirmationMessage = Nothing
        Me.PrintInvoice.Id = "PrintInvoice"
        Me.PrintInvoice.ImageName = "BO_Report"
        Me.PrintInvoice.TargetObjectType = GetType(RMISSystem.Module.tblRMISRevenueInvoiceH)
        Me.PrintInvoice.ToolTip = Nothing

    End Sub
    Friend WithEvents BillsReportsAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents READINGS_REPORT As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents Customer As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CustomerReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents CreditNoteReport As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents DebitNoteReport As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RequestReport As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents FundTransactionAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents PrintInvoice As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RequestReports As DevExpress.ExpressApp.Actions.SingleChoiceAction

End Class
