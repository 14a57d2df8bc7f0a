Imports System.ComponentModel

Partial Class ctrDocStatus
  <DebuggerNonUserCode()> _
  Public Sub New(ByVal Container As IContainer)
    MyClass.New()

    'Required for Windows.Forms Class Composition Designer support
    Container.Add(Me)

  End Sub

  <DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  Friend WithEvents saUpdateStatus As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents Audit As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents Transmit As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents Approve As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents TransmitPayment As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents AcceptPayment As DevExpress.ExpressApp.Actions.SimpleAction
  Friend WithEvents InvertVoucher As DevExpress.ExpressApp.Actions.SimpleAction

  'Required by the Component Designer
  Private components As IContainer

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.
  'Do not modify it using the code editor.
  <DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.saUpdateStatus = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.Audit = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.Transmit = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.Approve = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.TransmitPayment = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.AcceptPayment = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    Me.InvertVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
    '
    'saUpdateStatus
    '
    Me.saUpdateStatus.Caption = "Update Status"
    Me.saUpdateStatus.Category = "ChangeStatus"
    Me.saUpdateStatus.ConfirmationMessage = "Are you sure?"
    Me.saUpdateStatus.Id = "saUpdateStatus"
    Me.saUpdateStatus.ImageName = Nothing
    Me.saUpdateStatus.Shortcut = Nothing
    Me.saUpdateStatus.Tag = Nothing
    Me.saUpdateStatus.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
    Me.saUpdateStatus.TargetViewId = ""
    Me.saUpdateStatus.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.saUpdateStatus.ToolTip = Nothing
    Me.saUpdateStatus.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'Audit
    '
    Me.Audit.Caption = "Audit"
    Me.Audit.Category = "ChangeStatusAudit"
    Me.Audit.ConfirmationMessage = "Audit this voucher, Are you sure?"
    Me.Audit.Id = "saUpdateStatusAudit"
    Me.Audit.ImageName = Nothing
    Me.Audit.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.Audit.Shortcut = Nothing
    Me.Audit.Tag = Nothing
    Me.Audit.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
    Me.Audit.TargetViewId = Nothing
    Me.Audit.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.Audit.ToolTip = "Audit Current Voucher"
    Me.Audit.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'Transmit
    '
    Me.Transmit.Caption = "Transmit"
    Me.Transmit.Category = "ChangeStatusTransmit"
    Me.Transmit.ConfirmationMessage = "Transmit this voucher, Are you sure?"
    Me.Transmit.Id = "saUpdateStatusTransmit"
    Me.Transmit.ImageName = Nothing
    Me.Transmit.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.Transmit.Shortcut = Nothing
    Me.Transmit.Tag = Nothing
    Me.Transmit.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
    Me.Transmit.TargetViewId = Nothing
    Me.Transmit.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.Transmit.ToolTip = "Transmit Current Voucher"
    Me.Transmit.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'Approve
    '
    Me.Approve.Caption = "Approve"
    Me.Approve.Category = "ChangeStatusApprove"
    Me.Approve.ConfirmationMessage = "Approve this voucher, Are you sure?"
    Me.Approve.Id = "saUpdateStatusApprove"
    Me.Approve.ImageName = Nothing
    Me.Approve.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.Approve.Shortcut = Nothing
    Me.Approve.Tag = Nothing
    Me.Approve.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
    Me.Approve.TargetViewId = Nothing
    Me.Approve.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.Approve.ToolTip = "Approve Current Voucher"
    Me.Approve.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'TransmitPayment
    '
    Me.TransmitPayment.Caption = "Transmit Payment"
    Me.TransmitPayment.Category = "ChangeStatusTransmitPayment"
    Me.TransmitPayment.ConfirmationMessage = "Transmit Payment, Are you sure?"
    Me.TransmitPayment.Id = "saUpdateStatusTransmitPayment"
    Me.TransmitPayment.ImageName = Nothing
    Me.TransmitPayment.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.TransmitPayment.Shortcut = Nothing
    Me.TransmitPayment.Tag = Nothing
    Me.TransmitPayment.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
    Me.TransmitPayment.TargetViewId = Nothing
    Me.TransmitPayment.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.TransmitPayment.ToolTip = "Transmit Current Payment Voucher"
    Me.TransmitPayment.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'AcceptPayment
    '
    Me.AcceptPayment.Caption = "Accept Payment"
    Me.AcceptPayment.Category = "ChangeStatusAcceptPayment"
    Me.AcceptPayment.ConfirmationMessage = "Accept this payment, Are you sure?"
    Me.AcceptPayment.Id = "saUpdateStatusAcceptPayment"
    Me.AcceptPayment.ImageName = Nothing
    Me.AcceptPayment.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.AcceptPayment.Shortcut = Nothing
    Me.AcceptPayment.Tag = Nothing
    Me.AcceptPayment.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0 "
    Me.AcceptPayment.TargetViewId = Nothing
    Me.AcceptPayment.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.AcceptPayment.ToolTip = "Accept Current Payment"
    Me.AcceptPayment.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
    '
    'InvertVoucher
    '
    Me.InvertVoucher.Caption = "Invert Voucher"
    Me.InvertVoucher.Category = "InvertVoucher"
    Me.InvertVoucher.ConfirmationMessage = " عكس السند، هل أنت متأكد؟"
    Me.InvertVoucher.Id = "Invert Voucher"
    Me.InvertVoucher.ImageName = Nothing
    Me.InvertVoucher.PaintStyle = DevExpress.ExpressApp.Templates.ActionItemPaintStyle.Caption
    Me.InvertVoucher.Shortcut = Nothing
    Me.InvertVoucher.Tag = Nothing
    Me.InvertVoucher.TargetObjectsCriteria = "SerialNo >0 AND   [FirstSaveFlag] <> 0 AND IsInvert <>1 AND [UnderInvert] <>1"
    Me.InvertVoucher.TargetViewId = Nothing
    Me.InvertVoucher.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
    Me.InvertVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
    Me.InvertVoucher.ToolTip = "Invert Current Voucher"
    Me.InvertVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

  End Sub

End Class
