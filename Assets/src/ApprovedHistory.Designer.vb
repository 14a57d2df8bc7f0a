Partial Class ApprovedHistory
    Inherits DevExpress.ExpressApp.ViewController

    'Descendant dava component clasà override Dispose per pulire la lista componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Richiesto per il supporto di Progettazione componenti Windows Form
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione componenti Windows Form
	Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione componenti Windows Form.
    'Può essere modificata in Progettazione componenti Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ApprovedCapHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedCancelDepreciationHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedTransferHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedSaleHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedReturnsCustodyHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedExclusionHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedDepreciationHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        Me.ApprovedCustodyHistory = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(Me.components)
        '
        'ApprovedCapHistory
        '
        Me.ApprovedCapHistory.AcceptButtonCaption = Nothing
        Me.ApprovedCapHistory.CancelButtonCaption = Nothing
        Me.ApprovedCapHistory.Caption = "Approved Cap History"
        Me.ApprovedCapHistory.Category = "View"
        Me.ApprovedCapHistory.ConfirmationMessage = Nothing
        Me.ApprovedCapHistory.Id = "ApprovedCapHistory"
        Me.ApprovedCapHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedCapHistory.TargetObjectType = GetType(Assets.assetsCapitalizationVoucherH)
        Me.ApprovedCapHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedCapHistory.ToolTip = Nothing
        '
        'ApprovedCancelDepreciationHistory
        '
        Me.ApprovedCancelDepreciationHistory.AcceptButtonCaption = Nothing
        Me.ApprovedCancelDepreciationHistory.CancelButtonCaption = Nothing
        Me.ApprovedCancelDepreciationHistory.Caption = "Approved Cancel Depreciation History"
        Me.ApprovedCancelDepreciationHistory.Category = "View"
        Me.ApprovedCancelDepreciationHistory.ConfirmationMessage = Nothing
        Me.ApprovedCancelDepreciationHistory.Id = "ApprovedCancelDepreciationHistory"
        Me.ApprovedCancelDepreciationHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedCancelDepreciationHistory.TargetObjectType = GetType(Assets.assetsCancelDepreciationVoucherH)
        Me.ApprovedCancelDepreciationHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedCancelDepreciationHistory.ToolTip = Nothing
        '
        'ApprovedTransferHistory
        '
        Me.ApprovedTransferHistory.AcceptButtonCaption = Nothing
        Me.ApprovedTransferHistory.CancelButtonCaption = Nothing
        Me.ApprovedTransferHistory.Caption = "Approved Transfer History"
        Me.ApprovedTransferHistory.Category = "View"
        Me.ApprovedTransferHistory.ConfirmationMessage = Nothing
        Me.ApprovedTransferHistory.Id = "ApprovedTransferHistory"
        Me.ApprovedTransferHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedTransferHistory.TargetObjectType = GetType(Assets.assetsTransferVoucherH)
        Me.ApprovedTransferHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedTransferHistory.ToolTip = Nothing
        '
        'ApprovedSaleHistory
        '
        Me.ApprovedSaleHistory.AcceptButtonCaption = Nothing
        Me.ApprovedSaleHistory.CancelButtonCaption = Nothing
        Me.ApprovedSaleHistory.Caption = "Approved Sale History"
        Me.ApprovedSaleHistory.Category = "View"
        Me.ApprovedSaleHistory.ConfirmationMessage = Nothing
        Me.ApprovedSaleHistory.Id = "ApprovedSaleHistory"
        Me.ApprovedSaleHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedSaleHistory.TargetObjectType = GetType(Assets.assetsSaleVoucherH)
        Me.ApprovedSaleHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedSaleHistory.ToolTip = Nothing
        '
        'ApprovedReturnsCustodyHistory
        '
        Me.ApprovedReturnsCustodyHistory.AcceptButtonCaption = Nothing
        Me.ApprovedReturnsCustodyHistory.CancelButtonCaption = Nothing
        Me.ApprovedReturnsCustodyHistory.Caption = "Approved Returns Custody History"
        Me.ApprovedReturnsCustodyHistory.Category = "View"
        Me.ApprovedReturnsCustodyHistory.ConfirmationMessage = Nothing
        Me.ApprovedReturnsCustodyHistory.Id = "ApprovedReturnsCustodyHistory"
        Me.ApprovedReturnsCustodyHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedReturnsCustodyHistory.TargetObjectType = GetType(Assets.assetsReturnsCustodyVoucherH)
        Me.ApprovedReturnsCustodyHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedReturnsCustodyHistory.ToolTip = Nothing
        '
        'ApprovedExclusionHistory
        '
        Me.ApprovedExclusionHistory.AcceptButtonCaption = Nothing
        Me.ApprovedExclusionHistory.CancelButtonCaption = Nothing
        Me.ApprovedExclusionHistory.Caption = "Approved Exclusion History"
        Me.ApprovedExclusionHistory.Category = "View"
        Me.ApprovedExclusionHistory.ConfirmationMessage = Nothing
        Me.ApprovedExclusionHistory.Id = "ApprovedExclusionHistory"
        Me.ApprovedExclusionHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedExclusionHistory.TargetObjectType = GetType(Assets.assetsExclusionVoucherH)
        Me.ApprovedExclusionHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedExclusionHistory.ToolTip = Nothing
        '
        'ApprovedDepreciationHistory
        '
        Me.ApprovedDepreciationHistory.AcceptButtonCaption = Nothing
        Me.ApprovedDepreciationHistory.CancelButtonCaption = Nothing
        Me.ApprovedDepreciationHistory.Caption = "Approved Depreciation History"
        Me.ApprovedDepreciationHistory.Category = "View"
        Me.ApprovedDepreciationHistory.ConfirmationMessage = Nothing
        Me.ApprovedDepreciationHistory.Id = "ApprovedDepreciationHistory"
        Me.ApprovedDepreciationHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedDepreciationHistory.TargetObjectType = GetType(Assets.assetsDepreciationVoucherH)
        Me.ApprovedDepreciationHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedDepreciationHistory.ToolTip = Nothing
        '
        'ApprovedCustodyHistory
        '
        Me.ApprovedCustodyHistory.AcceptButtonCaption = Nothing
        Me.ApprovedCustodyHistory.CancelButtonCaption = Nothing
        Me.ApprovedCustodyHistory.Caption = "Approved Custody History"
        Me.ApprovedCustodyHistory.Category = "View"
        Me.ApprovedCustodyHistory.ConfirmationMessage = Nothing
        Me.ApprovedCustodyHistory.Id = "ApprovedCustodyHistory"
        Me.ApprovedCustodyHistory.ImageName = "BO_Audit_ChangeHistory"
        Me.ApprovedCustodyHistory.TargetObjectType = GetType(Assets.assetsCustodyVoucherH)
        Me.ApprovedCustodyHistory.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ApprovedCustodyHistory.ToolTip = Nothing

    End Sub
    Friend WithEvents ApprovedCapHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedCancelDepreciationHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedTransferHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedSaleHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedReturnsCustodyHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedExclusionHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedDepreciationHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents ApprovedCustodyHistory As DevExpress.ExpressApp.Actions.PopupWindowShowAction

End Class
