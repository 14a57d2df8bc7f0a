Partial Class Multi_Tasking_Controller
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.IContainer required by the Visual Studio Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Visual Studio Component Designer
    'It can be modified using the Visual Studio Component Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Me.PriorityTrans = New DevExpress.ExpressApp.Actions.PopupWindowShowAction(components)
        Me.ChangeFontSize = New DevExpress.ExpressApp.Actions.ParametrizedAction(components)
        Me.GatherPurchaseOrdersAction = New DevExpress.ExpressApp.Actions.SimpleAction(components)
        Me.StopEntryVoucherAction = New DevExpress.ExpressApp.Actions.SimpleAction(components)
        '
        'PriorityTrans
        '
        Me.PriorityTrans.AcceptButtonCaption = Nothing
        Me.PriorityTrans.CancelButtonCaption = Nothing
        Me.PriorityTrans.Caption = "Priority Trans"
        Me.PriorityTrans.ConfirmationMessage = Nothing
        Me.PriorityTrans.Id = "PriorityTransAction"
        Me.PriorityTrans.ImageName = Nothing
        Me.PriorityTrans.Shortcut = Nothing
        Me.PriorityTrans.Tag = Nothing
        Me.PriorityTrans.TargetObjectsCriteria = Nothing
        Me.PriorityTrans.TargetViewId = Nothing
        Me.PriorityTrans.ToolTip = Nothing
        Me.PriorityTrans.TypeOfView = Nothing
        '
        'ChangeFontSize
        '
        Me.ChangeFontSize.ActionMeaning = DevExpress.ExpressApp.Actions.ActionMeaning.Accept
        Me.ChangeFontSize.Caption = "Font Size"
        Me.ChangeFontSize.Category = "DontShow"
        Me.ChangeFontSize.ConfirmationMessage = Nothing
        Me.ChangeFontSize.Id = "ChangeFontSizeAction"
        Me.ChangeFontSize.ImageName = Nothing
        Me.ChangeFontSize.NullValuePrompt = Nothing
        Me.ChangeFontSize.ShortCaption = Nothing
        Me.ChangeFontSize.Shortcut = Nothing
        Me.ChangeFontSize.Tag = Nothing
        Me.ChangeFontSize.TargetObjectsCriteria = Nothing
        Me.ChangeFontSize.TargetViewId = Nothing
        Me.ChangeFontSize.ToolTip = Nothing
        Me.ChangeFontSize.TypeOfView = Nothing
        Me.ChangeFontSize.ValueType = GetType(Integer)
        '
        'GatherPurchaseOrdersAction
        '
        Me.GatherPurchaseOrdersAction.Caption = "Gather Purchase Orders Action"
        Me.GatherPurchaseOrdersAction.ConfirmationMessage = Nothing
        Me.GatherPurchaseOrdersAction.Id = "GatherPurchaseOrdersAction"
        Me.GatherPurchaseOrdersAction.ImageName = Nothing
        Me.GatherPurchaseOrdersAction.Shortcut = Nothing
        Me.GatherPurchaseOrdersAction.Tag = Nothing
        Me.GatherPurchaseOrdersAction.TargetObjectsCriteria = Nothing
        Me.GatherPurchaseOrdersAction.TargetObjectType = GetType(Store.PurchaseVoucherH)
        Me.GatherPurchaseOrdersAction.TargetViewId = Nothing
        Me.GatherPurchaseOrdersAction.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.GatherPurchaseOrdersAction.ToolTip = Nothing
        Me.GatherPurchaseOrdersAction.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'StopEntryVoucherAction
        '
        Me.StopEntryVoucherAction.Caption = "StopEntryVoucher"
        Me.StopEntryVoucherAction.ConfirmationMessage = Nothing
        Me.StopEntryVoucherAction.Id = "StopEntryVoucherAction"
        Me.StopEntryVoucherAction.ImageName = Nothing
        Me.StopEntryVoucherAction.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Image
        Me.StopEntryVoucherAction.Shortcut = Nothing
        Me.StopEntryVoucherAction.Tag = Nothing
        Me.StopEntryVoucherAction.TargetObjectsCriteria = Nothing
        Me.StopEntryVoucherAction.TargetObjectType = GetType(Store.EntryVoucherH)
        Me.StopEntryVoucherAction.TargetViewId = Nothing
        Me.StopEntryVoucherAction.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.StopEntryVoucherAction.ToolTip = Nothing
        Me.StopEntryVoucherAction.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents PriorityTrans As DevExpress.ExpressApp.Actions.PopupWindowShowAction
    Friend WithEvents GatherPurchaseOrdersAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents StopEntryVoucherAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ChangeFontSize As DevExpress.ExpressApp.Actions.ParametrizedAction


End Class
