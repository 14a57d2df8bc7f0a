<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionsController
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'ViewController overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.DeletePurchaseInvoice = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DeleteDirectVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'DeletePurchaseInvoice
        '
        Me.DeletePurchaseInvoice.Caption = "Delete Purchase Invoice"
        Me.DeletePurchaseInvoice.ConfirmationMessage = "Delete this invoice?"
        Me.DeletePurchaseInvoice.Id = "DeletePurchaseInvoice"
        Me.DeletePurchaseInvoice.TargetObjectsCriteria = " [FirstSaveFlag] <> 0"
        Me.DeletePurchaseInvoice.TargetObjectType = GetType(Store.PurchaseInvoiceH)
        Me.DeletePurchaseInvoice.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.DeletePurchaseInvoice.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.DeletePurchaseInvoice.ToolTip = Nothing
        Me.DeletePurchaseInvoice.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'DeleteDirectVoucher
        '
        Me.DeleteDirectVoucher.Caption = "Delete Direct Voucher"
        Me.DeleteDirectVoucher.ConfirmationMessage = "Delete Current  Direct Voucher?"
        Me.DeleteDirectVoucher.Id = "DeleteDirectVoucher"
        Me.DeleteDirectVoucher.TargetObjectsCriteria = " [FirstSaveFlag] <> 0"
        Me.DeleteDirectVoucher.TargetObjectType = GetType(Store.DirectEntryVoucherH)
        Me.DeleteDirectVoucher.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.DeleteDirectVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.DeleteDirectVoucher.ToolTip = Nothing
        Me.DeleteDirectVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents DeletePurchaseInvoice As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents DeleteDirectVoucher As DevExpress.ExpressApp.Actions.SimpleAction
End Class
