Partial Class TransHistory
    
    '''<summary> 
    '''Required designer variable.
    '''</summary> 
    Private components As System.ComponentModel.IContainer
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New
        
        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
        
    End Sub
    
    '''<summary> 
    '''Clean up any resources being used.
    '''</summary> 
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If (disposing AndAlso (Not (Me.components) Is Nothing)) Then
            Me.components.Dispose
        End If
        MyBase.Dispose(disposing)
    End Sub
    
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TransLoadingVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransObligationHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransSalesInvoiceHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransCreditHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransDebitHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransJournalVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransReceiptHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransPaymentHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransBankVoucherHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransComPaymentHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransComReceiptsHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.TransLoadingVoucherHistory.AcceptButtonCaption = Nothing
        Me.TransLoadingVoucherHistory.CancelButtonCaption = Nothing
        Me.TransLoadingVoucherHistory.Caption = "Trans Loading Voucher History"
        Me.TransLoadingVoucherHistory.ConfirmationMessage = Nothing
        Me.TransLoadingVoucherHistory.Id = "TransLoadingVoucherHistory"
        Me.TransLoadingVoucherHistory.ImageName = Nothing
        Me.TransLoadingVoucherHistory.Shortcut = Nothing
        Me.TransLoadingVoucherHistory.Tag = Nothing
        Me.TransLoadingVoucherHistory.TargetObjectsCriteria = Nothing
        Me.TransLoadingVoucherHistory.TargetViewId = "X"
        Me.TransLoadingVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransLoadingVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransLoadingVoucherHistory.ToolTip = Nothing
        Me.TransLoadingVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransObligationHistory.AcceptButtonCaption = Nothing
        Me.TransObligationHistory.CancelButtonCaption = Nothing
        Me.TransObligationHistory.Caption = "Trans History "
        Me.TransObligationHistory.ConfirmationMessage = Nothing
        Me.TransObligationHistory.Id = "TransObligationHistoryAction"
        Me.TransObligationHistory.ImageName = Nothing
        Me.TransObligationHistory.Shortcut = Nothing
        Me.TransObligationHistory.Tag = Nothing
        Me.TransObligationHistory.TargetObjectsCriteria = Nothing
        Me.TransObligationHistory.TargetObjectType = GetType(tblObligationsH)
        Me.TransObligationHistory.TargetViewId = Nothing
        Me.TransObligationHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransObligationHistory.ToolTip = Nothing
        Me.TransObligationHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransSalesInvoiceHistory.AcceptButtonCaption = Nothing
        Me.TransSalesInvoiceHistory.CancelButtonCaption = Nothing
        Me.TransSalesInvoiceHistory.Caption = "Trans Sales Invoice History Action"
        Me.TransSalesInvoiceHistory.ConfirmationMessage = Nothing
        Me.TransSalesInvoiceHistory.Id = "TransSalesInvoiceHistoryAction"
        Me.TransSalesInvoiceHistory.ImageName = Nothing
        Me.TransSalesInvoiceHistory.Shortcut = Nothing
        Me.TransSalesInvoiceHistory.Tag = Nothing
        Me.TransSalesInvoiceHistory.TargetObjectsCriteria = Nothing
        Me.TransSalesInvoiceHistory.TargetObjectType = GetType(tblSalesInvoiceH)
        Me.TransSalesInvoiceHistory.TargetViewId = Nothing
        Me.TransSalesInvoiceHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransSalesInvoiceHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransSalesInvoiceHistory.ToolTip = Nothing
        Me.TransSalesInvoiceHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransCreditHistory.AcceptButtonCaption = Nothing
        Me.TransCreditHistory.CancelButtonCaption = Nothing
        Me.TransCreditHistory.Caption = "Trans Credit History Action"
        Me.TransCreditHistory.ConfirmationMessage = Nothing
        Me.TransCreditHistory.Id = "TransCreditHistoryAction"
        Me.TransCreditHistory.ImageName = Nothing
        Me.TransCreditHistory.Shortcut = Nothing
        Me.TransCreditHistory.Tag = Nothing
        Me.TransCreditHistory.TargetObjectsCriteria = Nothing
        Me.TransCreditHistory.TargetObjectType = GetType(tblCreditNoteH)
        Me.TransCreditHistory.TargetViewId = Nothing
        Me.TransCreditHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransCreditHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransCreditHistory.ToolTip = Nothing
        Me.TransCreditHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransDebitHistory.AcceptButtonCaption = Nothing
        Me.TransDebitHistory.CancelButtonCaption = Nothing
        Me.TransDebitHistory.Caption = "Trans Debit History Action"
        Me.TransDebitHistory.ConfirmationMessage = Nothing
        Me.TransDebitHistory.Id = "TransDebitHistoryAction"
        Me.TransDebitHistory.ImageName = Nothing
        Me.TransDebitHistory.Shortcut = Nothing
        Me.TransDebitHistory.Tag = Nothing
        Me.TransDebitHistory.TargetObjectsCriteria = Nothing
        Me.TransDebitHistory.TargetObjectType = GetType(tblDebtNoteH)
        Me.TransDebitHistory.TargetViewId = Nothing
        Me.TransDebitHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransDebitHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransDebitHistory.ToolTip = Nothing
        Me.TransDebitHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransJournalVoucherHistory.AcceptButtonCaption = Nothing
        Me.TransJournalVoucherHistory.CancelButtonCaption = Nothing
        Me.TransJournalVoucherHistory.Caption = "Trans Journal Voucher History Action"
        Me.TransJournalVoucherHistory.ConfirmationMessage = Nothing
        Me.TransJournalVoucherHistory.Id = "TransJournalVoucherHistoryAction"
        Me.TransJournalVoucherHistory.ImageName = Nothing
        Me.TransJournalVoucherHistory.Shortcut = Nothing
        Me.TransJournalVoucherHistory.Tag = Nothing
        Me.TransJournalVoucherHistory.TargetObjectsCriteria = Nothing
        Me.TransJournalVoucherHistory.TargetObjectType = GetType(tblJournalVoucherH)
        Me.TransJournalVoucherHistory.TargetViewId = Nothing
        Me.TransJournalVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransJournalVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransJournalVoucherHistory.ToolTip = Nothing
        Me.TransJournalVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransReceiptHistory.AcceptButtonCaption = Nothing
        Me.TransReceiptHistory.CancelButtonCaption = Nothing
        Me.TransReceiptHistory.Caption = "Trans Receipt History Action"
        Me.TransReceiptHistory.ConfirmationMessage = Nothing
        Me.TransReceiptHistory.Id = "TransReceiptHistoryAction"
        Me.TransReceiptHistory.ImageName = Nothing
        Me.TransReceiptHistory.Shortcut = Nothing
        Me.TransReceiptHistory.Tag = Nothing
        Me.TransReceiptHistory.TargetObjectsCriteria = Nothing
        Me.TransReceiptHistory.TargetObjectType = GetType(tblReceiptH)
        Me.TransReceiptHistory.TargetViewId = Nothing
        Me.TransReceiptHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransReceiptHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransReceiptHistory.ToolTip = Nothing
        Me.TransReceiptHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransPaymentHistory.AcceptButtonCaption = Nothing
        Me.TransPaymentHistory.CancelButtonCaption = Nothing
        Me.TransPaymentHistory.Caption = "Trans Payment History Action"
        Me.TransPaymentHistory.ConfirmationMessage = Nothing
        Me.TransPaymentHistory.Id = "TransPaymentHistoryAction"
        Me.TransPaymentHistory.ImageName = Nothing
        Me.TransPaymentHistory.Shortcut = Nothing
        Me.TransPaymentHistory.Tag = Nothing
        Me.TransPaymentHistory.TargetObjectsCriteria = Nothing
        Me.TransPaymentHistory.TargetObjectType = GetType(tblPaymentH)
        Me.TransPaymentHistory.TargetViewId = Nothing
        Me.TransPaymentHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransPaymentHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransPaymentHistory.ToolTip = Nothing
        Me.TransPaymentHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransBankVoucherHistory.AcceptButtonCaption = Nothing
        Me.TransBankVoucherHistory.CancelButtonCaption = Nothing
        Me.TransBankVoucherHistory.Caption = "Trans Bank Voucher History Action"
        Me.TransBankVoucherHistory.ConfirmationMessage = Nothing
        Me.TransBankVoucherHistory.Id = "TransBankVoucherHistoryAction"
        Me.TransBankVoucherHistory.ImageName = Nothing
        Me.TransBankVoucherHistory.Shortcut = Nothing
        Me.TransBankVoucherHistory.Tag = Nothing
        Me.TransBankVoucherHistory.TargetObjectsCriteria = Nothing
        Me.TransBankVoucherHistory.TargetObjectType = GetType(tblBankVoucherH)
        Me.TransBankVoucherHistory.TargetViewId = Nothing
        Me.TransBankVoucherHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransBankVoucherHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransBankVoucherHistory.ToolTip = Nothing
        Me.TransBankVoucherHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransComPaymentHistory.AcceptButtonCaption = Nothing
        Me.TransComPaymentHistory.CancelButtonCaption = Nothing
        Me.TransComPaymentHistory.Caption = "Trans Com Payment History"
        Me.TransComPaymentHistory.ConfirmationMessage = Nothing
        Me.TransComPaymentHistory.Id = "TransComPaymentHistory"
        Me.TransComPaymentHistory.ImageName = Nothing
        Me.TransComPaymentHistory.Shortcut = Nothing
        Me.TransComPaymentHistory.Tag = Nothing
        Me.TransComPaymentHistory.TargetObjectsCriteria = Nothing
        Me.TransComPaymentHistory.TargetObjectType = GetType(tblComplexPaymentH)
        Me.TransComPaymentHistory.TargetViewId = Nothing
        Me.TransComPaymentHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransComPaymentHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransComPaymentHistory.ToolTip = Nothing
        Me.TransComPaymentHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        Me.TransComReceiptsHistory.AcceptButtonCaption = Nothing
        Me.TransComReceiptsHistory.CancelButtonCaption = Nothing
        Me.TransComReceiptsHistory.Caption = "Trans Com Receipts History"
        Me.TransComReceiptsHistory.ConfirmationMessage = Nothing
        Me.TransComReceiptsHistory.Id = "TransComReceiptsHistory"
        Me.TransComReceiptsHistory.ImageName = Nothing
        Me.TransComReceiptsHistory.Shortcut = Nothing
        Me.TransComReceiptsHistory.Tag = Nothing
        Me.TransComReceiptsHistory.TargetObjectsCriteria = Nothing
        Me.TransComReceiptsHistory.TargetObjectType = GetType(tblComplexReceiptH)
        Me.TransComReceiptsHistory.TargetViewId = Nothing
        Me.TransComReceiptsHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.TransComReceiptsHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TransComReceiptsHistory.ToolTip = Nothing
        Me.TransComReceiptsHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    
    Friend WithEvents TransObligationHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransSalesInvoiceHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransCreditHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransDebitHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransJournalVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransReceiptHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransPaymentHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransBankVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransLoadingVoucherHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransComPaymentHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    
    Friend WithEvents TransComReceiptsHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
End Class
