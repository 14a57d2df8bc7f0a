<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BSApprovalHistory
    Inherits DevExpress.ExpressApp.ViewController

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

    'Required by the Controller Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Controller Designer
    ' It can be modified using the Controller Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AmendmentExpensesApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.AmendmentRevenueApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.CollectionsApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ExpensesApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.RepaymentsApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.RevenuesApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.JournalApprovalHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        '
        'AmendmentExpensesApprovalHistory
        '
        Me.AmendmentExpensesApprovalHistory.AcceptButtonCaption = Nothing
        Me.AmendmentExpensesApprovalHistory.CancelButtonCaption = Nothing
        Me.AmendmentExpensesApprovalHistory.Caption = "Amendment Expenses Approval History"
        Me.AmendmentExpensesApprovalHistory.ConfirmationMessage = Nothing
        Me.AmendmentExpensesApprovalHistory.Id = "AmendmentExpensesApprovalHistory"
        Me.AmendmentExpensesApprovalHistory.ImageName = Nothing
        Me.AmendmentExpensesApprovalHistory.Shortcut = Nothing
        Me.AmendmentExpensesApprovalHistory.Tag = Nothing
        Me.AmendmentExpensesApprovalHistory.TargetObjectsCriteria = Nothing
        Me.AmendmentExpensesApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSBudgetAmendmentExpensesVoucherH)
        Me.AmendmentExpensesApprovalHistory.TargetViewId = Nothing
        Me.AmendmentExpensesApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.AmendmentExpensesApprovalHistory.ToolTip = Nothing
        Me.AmendmentExpensesApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'AmendmentRevenueApprovalHistory
        '
        Me.AmendmentRevenueApprovalHistory.AcceptButtonCaption = Nothing
        Me.AmendmentRevenueApprovalHistory.CancelButtonCaption = Nothing
        Me.AmendmentRevenueApprovalHistory.Caption = "Amendment Revenue Approval History"
        Me.AmendmentRevenueApprovalHistory.ConfirmationMessage = Nothing
        Me.AmendmentRevenueApprovalHistory.Id = "AmendmentRevenueApprovalHistory"
        Me.AmendmentRevenueApprovalHistory.ImageName = Nothing
        Me.AmendmentRevenueApprovalHistory.Shortcut = Nothing
        Me.AmendmentRevenueApprovalHistory.Tag = Nothing
        Me.AmendmentRevenueApprovalHistory.TargetObjectsCriteria = Nothing
        Me.AmendmentRevenueApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSBudgetAmendmentRevenueVoucherH)
        Me.AmendmentRevenueApprovalHistory.TargetViewId = Nothing
        Me.AmendmentRevenueApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.AmendmentRevenueApprovalHistory.ToolTip = Nothing
        Me.AmendmentRevenueApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'CollectionsApprovalHistory
        '
        Me.CollectionsApprovalHistory.AcceptButtonCaption = Nothing
        Me.CollectionsApprovalHistory.CancelButtonCaption = Nothing
        Me.CollectionsApprovalHistory.Caption = "Collections Approval History"
        Me.CollectionsApprovalHistory.ConfirmationMessage = Nothing
        Me.CollectionsApprovalHistory.Id = "CollectionsApprovalHistory"
        Me.CollectionsApprovalHistory.ImageName = Nothing
        Me.CollectionsApprovalHistory.Shortcut = Nothing
        Me.CollectionsApprovalHistory.Tag = Nothing
        Me.CollectionsApprovalHistory.TargetObjectsCriteria = Nothing
        Me.CollectionsApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSCollectionsVoucherH)
        Me.CollectionsApprovalHistory.TargetViewId = Nothing
        Me.CollectionsApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.CollectionsApprovalHistory.ToolTip = Nothing
        Me.CollectionsApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'ExpensesApprovalHistory
        '
        Me.ExpensesApprovalHistory.AcceptButtonCaption = Nothing
        Me.ExpensesApprovalHistory.CancelButtonCaption = Nothing
        Me.ExpensesApprovalHistory.Caption = "Expenses Approval History"
        Me.ExpensesApprovalHistory.ConfirmationMessage = Nothing
        Me.ExpensesApprovalHistory.Id = "ExpensesApprovalHistory"
        Me.ExpensesApprovalHistory.ImageName = Nothing
        Me.ExpensesApprovalHistory.Shortcut = Nothing
        Me.ExpensesApprovalHistory.Tag = Nothing
        Me.ExpensesApprovalHistory.TargetObjectsCriteria = Nothing
        Me.ExpensesApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSExpensesVocuherH)
        Me.ExpensesApprovalHistory.TargetViewId = Nothing
        Me.ExpensesApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ExpensesApprovalHistory.ToolTip = Nothing
        Me.ExpensesApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'RepaymentsApprovalHistory
        '
        Me.RepaymentsApprovalHistory.AcceptButtonCaption = Nothing
        Me.RepaymentsApprovalHistory.CancelButtonCaption = Nothing
        Me.RepaymentsApprovalHistory.Caption = "Repayments Approval History"
        Me.RepaymentsApprovalHistory.ConfirmationMessage = Nothing
        Me.RepaymentsApprovalHistory.Id = "RepaymentsApprovalHistory"
        Me.RepaymentsApprovalHistory.ImageName = Nothing
        Me.RepaymentsApprovalHistory.Shortcut = Nothing
        Me.RepaymentsApprovalHistory.Tag = Nothing
        Me.RepaymentsApprovalHistory.TargetObjectsCriteria = Nothing
        Me.RepaymentsApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSRepaymentsVocuherH)
        Me.RepaymentsApprovalHistory.TargetViewId = Nothing
        Me.RepaymentsApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.RepaymentsApprovalHistory.ToolTip = Nothing
        Me.RepaymentsApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'RevenuesApprovalHistory
        '
        Me.RevenuesApprovalHistory.AcceptButtonCaption = Nothing
        Me.RevenuesApprovalHistory.CancelButtonCaption = Nothing
        Me.RevenuesApprovalHistory.Caption = "Revenues Approval History"
        Me.RevenuesApprovalHistory.ConfirmationMessage = Nothing
        Me.RevenuesApprovalHistory.Id = "RevenuesApprovalHistory"
        Me.RevenuesApprovalHistory.ImageName = Nothing
        Me.RevenuesApprovalHistory.Shortcut = Nothing
        Me.RevenuesApprovalHistory.Tag = Nothing
        Me.RevenuesApprovalHistory.TargetObjectsCriteria = Nothing
        Me.RevenuesApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSRevenuesVoucherH)
        Me.RevenuesApprovalHistory.TargetViewId = Nothing
        Me.RevenuesApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.RevenuesApprovalHistory.ToolTip = Nothing
        Me.RevenuesApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'JournalApprovalHistory
        '
        Me.JournalApprovalHistory.AcceptButtonCaption = Nothing
        Me.JournalApprovalHistory.CancelButtonCaption = Nothing
        Me.JournalApprovalHistory.Caption = "Journal Approval History"
        Me.JournalApprovalHistory.ConfirmationMessage = Nothing
        Me.JournalApprovalHistory.Id = "JournalApprovalHistory"
        Me.JournalApprovalHistory.ImageName = Nothing
        Me.JournalApprovalHistory.Shortcut = Nothing
        Me.JournalApprovalHistory.Tag = Nothing
        Me.JournalApprovalHistory.TargetObjectsCriteria = Nothing
        Me.JournalApprovalHistory.TargetObjectType = GetType(BudgetingSystem.BSJournalVocuherDocH)
        Me.JournalApprovalHistory.TargetViewId = Nothing
        Me.JournalApprovalHistory.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.JournalApprovalHistory.ToolTip = Nothing
        Me.JournalApprovalHistory.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents AmendmentExpensesApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents AmendmentRevenueApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents CollectionsApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ExpensesApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents RepaymentsApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents RevenuesApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents JournalApprovalHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
End Class
