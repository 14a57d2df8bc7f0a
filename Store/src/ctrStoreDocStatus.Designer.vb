<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrStoreDocStatus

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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.UpdateInventoryVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateSuppliesOrder = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdatePurchaseVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateProcurementOrder = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateEntryVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdatePurchaseInvoice = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.StopVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RejectVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateReturnItemsVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateDirectEntryVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'UpdateInventoryVoucher
        '
        Me.UpdateInventoryVoucher.Caption = "Inventory Voucher Action"
        Me.UpdateInventoryVoucher.ConfirmationMessage = Nothing
        Me.UpdateInventoryVoucher.Id = "InventoryVoucherAction"
        Me.UpdateInventoryVoucher.ImageName = "Action_Grant"
        Me.UpdateInventoryVoucher.Shortcut = Nothing
        Me.UpdateInventoryVoucher.Tag = Nothing
        Me.UpdateInventoryVoucher.TargetObjectsCriteria = "[FirstSaveFlag] <> 0 AND [InventoryVoucherStatus.MakePositive] = False"
        Me.UpdateInventoryVoucher.TargetViewId = Nothing
        Me.UpdateInventoryVoucher.ToolTip = Nothing
        Me.UpdateInventoryVoucher.TypeOfView = Nothing
        '
        'UpdateSuppliesOrder
        '
        Me.UpdateSuppliesOrder.Caption = "Supplies Order Action"
        Me.UpdateSuppliesOrder.ConfirmationMessage = Nothing
        Me.UpdateSuppliesOrder.Id = "SuppliesOrderAction"
        Me.UpdateSuppliesOrder.ImageName = "Action_Grant"
        Me.UpdateSuppliesOrder.Shortcut = Nothing
        Me.UpdateSuppliesOrder.Tag = Nothing
        Me.UpdateSuppliesOrder.TargetObjectsCriteria = "[FirstSaveFlag] <> 0 AND [MakePositive] = False  AND [Rejected] = False"
        Me.UpdateSuppliesOrder.TargetViewId = Nothing
        Me.UpdateSuppliesOrder.ToolTip = Nothing
        Me.UpdateSuppliesOrder.TypeOfView = Nothing
        '
        'UpdatePurchaseVoucher
        '
        Me.UpdatePurchaseVoucher.Caption = "Purchase Voucher Action"
        Me.UpdatePurchaseVoucher.ConfirmationMessage = Nothing
        Me.UpdatePurchaseVoucher.Id = "PurchaseVoucherAction"
        Me.UpdatePurchaseVoucher.ImageName = "Action_Grant"
        Me.UpdatePurchaseVoucher.Shortcut = Nothing
        Me.UpdatePurchaseVoucher.Tag = Nothing
        Me.UpdatePurchaseVoucher.TargetObjectsCriteria = "[FirstSaveFlag] <> 0 AND [PurchaseVoucherStatus.MakePositive] = False  AND [Stoppe" & _
            "d]=False  AND [Rejected]=False"
        Me.UpdatePurchaseVoucher.TargetViewId = Nothing
        Me.UpdatePurchaseVoucher.ToolTip = Nothing
        Me.UpdatePurchaseVoucher.TypeOfView = Nothing
        '
        'UpdateProcurementOrder
        '
        Me.UpdateProcurementOrder.Caption = "Procurement Order Action"
        Me.UpdateProcurementOrder.ConfirmationMessage = Nothing
        Me.UpdateProcurementOrder.Id = "ProcurementOrderAction"
        Me.UpdateProcurementOrder.ImageName = "Action_Grant"
        Me.UpdateProcurementOrder.Shortcut = Nothing
        Me.UpdateProcurementOrder.Tag = Nothing
        Me.UpdateProcurementOrder.TargetObjectsCriteria = " [FirstSaveFlag] <> 0 AND [ProcurementOrderStatus.MakePositive] = False"
        Me.UpdateProcurementOrder.TargetViewId = Nothing
        Me.UpdateProcurementOrder.ToolTip = Nothing
        Me.UpdateProcurementOrder.TypeOfView = Nothing
        '
        'UpdateEntryVoucher
        '
        Me.UpdateEntryVoucher.Caption = "Entry Voucher Action"
        Me.UpdateEntryVoucher.ConfirmationMessage = Nothing
        Me.UpdateEntryVoucher.Id = "EntryVoucherAction"
        Me.UpdateEntryVoucher.ImageName = "Action_Grant"
        Me.UpdateEntryVoucher.Shortcut = Nothing
        Me.UpdateEntryVoucher.Tag = Nothing
        Me.UpdateEntryVoucher.TargetObjectsCriteria = " [FirstSaveFlag] <> 0 AND [EntryVoucherStatus.MakePositive] = False"
        Me.UpdateEntryVoucher.TargetViewId = Nothing
        Me.UpdateEntryVoucher.ToolTip = Nothing
        Me.UpdateEntryVoucher.TypeOfView = Nothing
        '
        'UpdatePurchaseInvoice
        '
        Me.UpdatePurchaseInvoice.Caption = "Purchase Invoice Action"
        Me.UpdatePurchaseInvoice.ConfirmationMessage = Nothing
        Me.UpdatePurchaseInvoice.Id = "PurchaseInvoiceAction"
        Me.UpdatePurchaseInvoice.ImageName = "Action_Grant"
        Me.UpdatePurchaseInvoice.Shortcut = Nothing
        Me.UpdatePurchaseInvoice.Tag = Nothing
        Me.UpdatePurchaseInvoice.TargetObjectsCriteria = " [FirstSaveFlag] <> 0 AND [PurchaseInvoiceStatus.MakePositive] = False"
        Me.UpdatePurchaseInvoice.TargetViewId = Nothing
        Me.UpdatePurchaseInvoice.ToolTip = Nothing
        Me.UpdatePurchaseInvoice.TypeOfView = Nothing
        '
        'StopVoucher
        '
        Me.StopVoucher.Caption = "Stop Voucher Action"
        Me.StopVoucher.ConfirmationMessage = Nothing
        Me.StopVoucher.Id = "StopVoucherAction"
        Me.StopVoucher.ImageName = "Action_Grant"
        Me.StopVoucher.Shortcut = Nothing
        Me.StopVoucher.Tag = Nothing
        Me.StopVoucher.TargetObjectsCriteria = Nothing
        Me.StopVoucher.TargetViewId = Nothing
        Me.StopVoucher.ToolTip = Nothing
        Me.StopVoucher.TypeOfView = Nothing
        '
        'RejectVoucher
        '
        Me.RejectVoucher.Caption = "Reject Voucher Action"
        Me.RejectVoucher.Category = "test"
        Me.RejectVoucher.ConfirmationMessage = Nothing
        Me.RejectVoucher.Id = "RejectVoucherAction"
        Me.RejectVoucher.ImageName = "Action_Grant"
        Me.RejectVoucher.Shortcut = Nothing
        Me.RejectVoucher.Tag = Nothing
        Me.RejectVoucher.TargetObjectsCriteria = Nothing
        Me.RejectVoucher.TargetViewId = Nothing
        Me.RejectVoucher.ToolTip = Nothing
        Me.RejectVoucher.TypeOfView = Nothing
        '
        'UpdateReturnItemsVoucher
        '
        Me.UpdateReturnItemsVoucher.Caption = "Return Items Voucher Action"
        Me.UpdateReturnItemsVoucher.ConfirmationMessage = Nothing
        Me.UpdateReturnItemsVoucher.Id = "ReturnItemAction"
        Me.UpdateReturnItemsVoucher.ImageName = "Action_Grant"
        Me.UpdateReturnItemsVoucher.Shortcut = Nothing
        Me.UpdateReturnItemsVoucher.Tag = Nothing
        Me.UpdateReturnItemsVoucher.TargetObjectsCriteria = "[FirstSaveFlag] <> 0 AND [ReturnItemsVoucherStatus.MakePositive] = False"
        Me.UpdateReturnItemsVoucher.TargetViewId = Nothing
        Me.UpdateReturnItemsVoucher.ToolTip = Nothing
        Me.UpdateReturnItemsVoucher.TypeOfView = Nothing
        '
        'UpdateDirectEntryVoucher
        '
        Me.UpdateDirectEntryVoucher.Caption = "Direct Entry Voucher Action"
        Me.UpdateDirectEntryVoucher.ConfirmationMessage = Nothing
        Me.UpdateDirectEntryVoucher.Id = "DirectEntryVoucherAction"
        Me.UpdateDirectEntryVoucher.ImageName = "Action_Grant"
        Me.UpdateDirectEntryVoucher.Shortcut = Nothing
        Me.UpdateDirectEntryVoucher.Tag = Nothing
        Me.UpdateDirectEntryVoucher.TargetObjectsCriteria = " [FirstSaveFlag] <> 0 AND [DirectEntryVoucherStatus.MakePositive] = False"
        Me.UpdateDirectEntryVoucher.TargetViewId = Nothing
        Me.UpdateDirectEntryVoucher.ToolTip = Nothing
        Me.UpdateDirectEntryVoucher.TypeOfView = Nothing

    End Sub
    Friend WithEvents UpdateInventoryVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateSuppliesOrder As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdatePurchaseVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateProcurementOrder As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateEntryVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdatePurchaseInvoice As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents StopVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RejectVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateReturnItemsVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateDirectEntryVoucher As DevExpress.ExpressApp.Actions.SimpleAction
End Class
