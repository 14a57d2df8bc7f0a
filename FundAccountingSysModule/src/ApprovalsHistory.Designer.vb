Partial Class ApprovalsHistory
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
    'This method is overridden here to make sure the dispose runs on the
    'Windows.Forms Class Composition Designer generated composition code. 
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    'It can be modified using the Designer.
    'Do not modify it using the Source Code Editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ApprovalsLoadingVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsObligationHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsSalesInvoiceHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsCreditHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsDebitHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsJournalVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsReceiptHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsPaymentHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsBankVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsComPaymentHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovalsComReceiptHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        '
        'ApprovalsLoadingVoucherHistory
        '
        Me.ApprovalsLoadingVoucherHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsLoadingVoucherHistory.CancelButtonCaption = Nothing
        Me.ApprovalsLoadingVoucherHistory.Caption = "Approvals Loading Voucher History"
        Me.ApprovalsLoadingVoucherHistory.ConfirmationMessage = Nothing
        Me.ApprovalsLoadingVoucherHistory.Id = "ApprovalsLoadingVoucherHistory"
        Me.ApprovalsLoadingVoucherHistory.ImageName = Nothing
        Me.ApprovalsLoadingVoucherHistory.Shortcut = Nothing
        Me.ApprovalsLoadingVoucherHistory.Tag = Nothing
        Me.ApprovalsLoadingVoucherHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsLoadingVoucherHistory.TargetViewId = "X"
        Me.ApprovalsLoadingVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsLoadingVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsLoadingVoucherHistory.ToolTip = Nothing
        Me.ApprovalsLoadingVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsObligationHistory
        '
        Me.ApprovalsObligationHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsObligationHistory.CancelButtonCaption = Nothing
        Me.ApprovalsObligationHistory.Caption = "Approvals History "
        Me.ApprovalsObligationHistory.ConfirmationMessage = Nothing
        Me.ApprovalsObligationHistory.Id = "ApprovalsObligationHistoryAction"
        Me.ApprovalsObligationHistory.ImageName = Nothing
        Me.ApprovalsObligationHistory.Shortcut = Nothing
        Me.ApprovalsObligationHistory.Tag = Nothing
        Me.ApprovalsObligationHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsObligationHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblObligationsH)
        Me.ApprovalsObligationHistory.TargetViewId = Nothing
        Me.ApprovalsObligationHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsObligationHistory.ToolTip = Nothing
        Me.ApprovalsObligationHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsSalesInvoiceHistory
        '
        Me.ApprovalsSalesInvoiceHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsSalesInvoiceHistory.CancelButtonCaption = Nothing
        Me.ApprovalsSalesInvoiceHistory.Caption = "Approvals Sales Invoice History Action"
        Me.ApprovalsSalesInvoiceHistory.ConfirmationMessage = Nothing
        Me.ApprovalsSalesInvoiceHistory.Id = "ApprovalsSalesInvoiceHistoryAction"
        Me.ApprovalsSalesInvoiceHistory.ImageName = Nothing
        Me.ApprovalsSalesInvoiceHistory.Shortcut = Nothing
        Me.ApprovalsSalesInvoiceHistory.Tag = Nothing
        Me.ApprovalsSalesInvoiceHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsSalesInvoiceHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblSalesInvoiceH)
        Me.ApprovalsSalesInvoiceHistory.TargetViewId = Nothing
        Me.ApprovalsSalesInvoiceHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsSalesInvoiceHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsSalesInvoiceHistory.ToolTip = Nothing
        Me.ApprovalsSalesInvoiceHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsCreditHistory
        '
        Me.ApprovalsCreditHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsCreditHistory.CancelButtonCaption = Nothing
        Me.ApprovalsCreditHistory.Caption = "Approvals Credit History Action"
        Me.ApprovalsCreditHistory.ConfirmationMessage = Nothing
        Me.ApprovalsCreditHistory.Id = "ApprovalsCreditHistoryAction"
        Me.ApprovalsCreditHistory.ImageName = Nothing
        Me.ApprovalsCreditHistory.Shortcut = Nothing
        Me.ApprovalsCreditHistory.Tag = Nothing
        Me.ApprovalsCreditHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsCreditHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblCreditNoteH)
        Me.ApprovalsCreditHistory.TargetViewId = Nothing
        Me.ApprovalsCreditHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsCreditHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsCreditHistory.ToolTip = Nothing
        Me.ApprovalsCreditHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsDebitHistory
        '
        Me.ApprovalsDebitHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsDebitHistory.CancelButtonCaption = Nothing
        Me.ApprovalsDebitHistory.Caption = "Approvals Debit History Action"
        Me.ApprovalsDebitHistory.ConfirmationMessage = Nothing
        Me.ApprovalsDebitHistory.Id = "ApprovalsDebitHistoryAction"
        Me.ApprovalsDebitHistory.ImageName = Nothing
        Me.ApprovalsDebitHistory.Shortcut = Nothing
        Me.ApprovalsDebitHistory.Tag = Nothing
        Me.ApprovalsDebitHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsDebitHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblDebtNoteH)
        Me.ApprovalsDebitHistory.TargetViewId = Nothing
        Me.ApprovalsDebitHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsDebitHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsDebitHistory.ToolTip = Nothing
        Me.ApprovalsDebitHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsJournalVoucherHistory
        '
        Me.ApprovalsJournalVoucherHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsJournalVoucherHistory.CancelButtonCaption = Nothing
        Me.ApprovalsJournalVoucherHistory.Caption = "Approvals Journal Voucher History Action"
        Me.ApprovalsJournalVoucherHistory.ConfirmationMessage = Nothing
        Me.ApprovalsJournalVoucherHistory.Id = "ApprovalsJournalVoucherHistoryAction"
        Me.ApprovalsJournalVoucherHistory.ImageName = Nothing
        Me.ApprovalsJournalVoucherHistory.Shortcut = Nothing
        Me.ApprovalsJournalVoucherHistory.Tag = Nothing
        Me.ApprovalsJournalVoucherHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsJournalVoucherHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblJournalVoucherH)
        Me.ApprovalsJournalVoucherHistory.TargetViewId = Nothing
        Me.ApprovalsJournalVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsJournalVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsJournalVoucherHistory.ToolTip = Nothing
        Me.ApprovalsJournalVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsReceiptHistory
        '
        Me.ApprovalsReceiptHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsReceiptHistory.CancelButtonCaption = Nothing
        Me.ApprovalsReceiptHistory.Caption = "Approvals Receipt History Action"
        Me.ApprovalsReceiptHistory.ConfirmationMessage = Nothing
        Me.ApprovalsReceiptHistory.Id = "ApprovalsReceiptHistoryAction"
        Me.ApprovalsReceiptHistory.ImageName = Nothing
        Me.ApprovalsReceiptHistory.Shortcut = Nothing
        Me.ApprovalsReceiptHistory.Tag = Nothing
        Me.ApprovalsReceiptHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsReceiptHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblReceiptH)
        Me.ApprovalsReceiptHistory.TargetViewId = Nothing
        Me.ApprovalsReceiptHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsReceiptHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsReceiptHistory.ToolTip = Nothing
        Me.ApprovalsReceiptHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsPaymentHistory
        '
        Me.ApprovalsPaymentHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsPaymentHistory.CancelButtonCaption = Nothing
        Me.ApprovalsPaymentHistory.Caption = "Approvals Payment History Action"
        Me.ApprovalsPaymentHistory.ConfirmationMessage = Nothing
        Me.ApprovalsPaymentHistory.Id = "ApprovalsPaymentHistoryAction"
        Me.ApprovalsPaymentHistory.ImageName = Nothing
        Me.ApprovalsPaymentHistory.Shortcut = Nothing
        Me.ApprovalsPaymentHistory.Tag = Nothing
        Me.ApprovalsPaymentHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsPaymentHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblPaymentH)
        Me.ApprovalsPaymentHistory.TargetViewId = Nothing
        Me.ApprovalsPaymentHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsPaymentHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsPaymentHistory.ToolTip = Nothing
        Me.ApprovalsPaymentHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsBankVoucherHistory
        '
        Me.ApprovalsBankVoucherHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsBankVoucherHistory.CancelButtonCaption = Nothing
        Me.ApprovalsBankVoucherHistory.Caption = "Approvals Bank Voucher History Action"
        Me.ApprovalsBankVoucherHistory.ConfirmationMessage = Nothing
        Me.ApprovalsBankVoucherHistory.Id = "ApprovalsBankVoucherHistoryAction"
        Me.ApprovalsBankVoucherHistory.ImageName = Nothing
        Me.ApprovalsBankVoucherHistory.Shortcut = Nothing
        Me.ApprovalsBankVoucherHistory.Tag = Nothing
        Me.ApprovalsBankVoucherHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsBankVoucherHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblBankVoucherH)
        Me.ApprovalsBankVoucherHistory.TargetViewId = Nothing
        Me.ApprovalsBankVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsBankVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsBankVoucherHistory.ToolTip = Nothing
        Me.ApprovalsBankVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsComPaymentHistory
        '
        Me.ApprovalsComPaymentHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsComPaymentHistory.CancelButtonCaption = Nothing
        Me.ApprovalsComPaymentHistory.Caption = "Approvals Com Payment History"
        Me.ApprovalsComPaymentHistory.ConfirmationMessage = Nothing
        Me.ApprovalsComPaymentHistory.Id = "ApprovalsComPaymentHistory"
        Me.ApprovalsComPaymentHistory.ImageName = Nothing
        Me.ApprovalsComPaymentHistory.Shortcut = Nothing
        Me.ApprovalsComPaymentHistory.Tag = Nothing
        Me.ApprovalsComPaymentHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsComPaymentHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblComplexPaymentH)
        Me.ApprovalsComPaymentHistory.TargetViewId = Nothing
        Me.ApprovalsComPaymentHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsComPaymentHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsComPaymentHistory.ToolTip = Nothing
        Me.ApprovalsComPaymentHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ApprovalsComReceiptHistory
        '
        Me.ApprovalsComReceiptHistory.AcceptButtonCaption = Nothing
        Me.ApprovalsComReceiptHistory.CancelButtonCaption = Nothing
        Me.ApprovalsComReceiptHistory.Caption = "Approvals Com Receipt History"
        Me.ApprovalsComReceiptHistory.ConfirmationMessage = Nothing
        Me.ApprovalsComReceiptHistory.Id = "ApprovalsComReceiptHistory"
        Me.ApprovalsComReceiptHistory.ImageName = Nothing
        Me.ApprovalsComReceiptHistory.Shortcut = Nothing
        Me.ApprovalsComReceiptHistory.Tag = Nothing
        Me.ApprovalsComReceiptHistory.TargetObjectsCriteria = Nothing
        Me.ApprovalsComReceiptHistory.TargetObjectType = GetType(FundAccountingSys.Module.tblComplexReceiptH)
        Me.ApprovalsComReceiptHistory.TargetViewId = Nothing
        Me.ApprovalsComReceiptHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovalsComReceiptHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovalsComReceiptHistory.ToolTip = Nothing
        Me.ApprovalsComReceiptHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents ApprovalsObligationHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsSalesInvoiceHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsCreditHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsDebitHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsJournalVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsReceiptHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsPaymentHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsBankVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsLoadingVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsComPaymentHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovalsComReceiptHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
End Class
