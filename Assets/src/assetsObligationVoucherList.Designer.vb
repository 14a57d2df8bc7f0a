Partial Class assetsObligationVoucherList
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.IContainer.Dispose() destroys the object.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()
        Container.Add(Me)
    End Sub

    'System.ComponentModel.IContainer.Dispose() destroys the object.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.assetsObligationVoucherListAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'assetsObligationVoucherListAction
        '
        Me.assetsObligationVoucherListAction.Caption = "Select Obligation Voucher"
        Me.assetsObligationVoucherListAction.Category = "OVoucherList"
        Me.assetsObligationVoucherListAction.ConfirmationMessage = Nothing
        Me.assetsObligationVoucherListAction.Id = "assetsObligationVoucherListAction"
        Me.assetsObligationVoucherListAction.ImageName = Nothing
        Me.assetsObligationVoucherListAction.Shortcut = Nothing
        Me.assetsObligationVoucherListAction.Tag = Nothing
        Me.assetsObligationVoucherListAction.TargetObjectsCriteria = Nothing
        Me.assetsObligationVoucherListAction.TargetObjectType = GetType(Assets.assetsCapitalizationVoucherH)
        Me.assetsObligationVoucherListAction.TargetViewId = Nothing
        Me.assetsObligationVoucherListAction.ToolTip = Nothing
        Me.assetsObligationVoucherListAction.TypeOfView = Nothing

    End Sub
    Friend WithEvents assetsObligationVoucherListAction As DevExpress.ExpressApp.Actions.SimpleAction


End Class
