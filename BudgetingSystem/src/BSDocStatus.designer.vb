Partial Class BSDocStatus
    Inherits DevExpress.ExpressApp.ViewController(Of DevExpress.ExpressApp.DetailView)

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
    'It can be modified using the Component Designer.  Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Audit = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.Transmit = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.InvertVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateStatus = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'Audit
        '
        Me.Audit.Caption = "BSAudit"
        Me.Audit.ConfirmationMessage = Nothing
        Me.Audit.Id = "BSAudit"
        Me.Audit.ImageName = Nothing
        Me.Audit.Shortcut = Nothing
        Me.Audit.Tag = Nothing
        Me.Audit.TargetObjectsCriteria = Nothing
        Me.Audit.TargetViewId = Nothing
        Me.Audit.ToolTip = Nothing
        Me.Audit.TypeOfView = Nothing
        '
        'Transmit
        '
        Me.Transmit.Caption = "BSTransmit"
        Me.Transmit.ConfirmationMessage = Nothing
        Me.Transmit.Id = "BSTransmit"
        Me.Transmit.ImageName = Nothing
        Me.Transmit.Shortcut = Nothing
        Me.Transmit.Tag = Nothing
        Me.Transmit.TargetObjectsCriteria = Nothing
        Me.Transmit.TargetViewId = Nothing
        Me.Transmit.ToolTip = Nothing
        Me.Transmit.TypeOfView = Nothing
        '
        'InvertVoucher
        '
        Me.InvertVoucher.Caption = "BSInvert Voucher"
        Me.InvertVoucher.ConfirmationMessage = Nothing
        Me.InvertVoucher.Id = "BSInvertVoucher"
        Me.InvertVoucher.ImageName = Nothing
        Me.InvertVoucher.Shortcut = Nothing
        Me.InvertVoucher.Tag = Nothing
        Me.InvertVoucher.TargetObjectsCriteria = Nothing
        Me.InvertVoucher.TargetViewId = Nothing
        Me.InvertVoucher.ToolTip = Nothing
        Me.InvertVoucher.TypeOfView = Nothing
        '
        'UpdateStatus
        '
        Me.UpdateStatus.Caption = "BSsa Update Status"
        Me.UpdateStatus.ConfirmationMessage = Nothing
        Me.UpdateStatus.Id = "BSsaUpdateStatus"
        Me.UpdateStatus.ImageName = Nothing
        Me.UpdateStatus.Shortcut = Nothing
        Me.UpdateStatus.Tag = Nothing
        Me.UpdateStatus.TargetObjectsCriteria = "SerialNo <0 AND   [FirstSaveFlag] <> 0"
        Me.UpdateStatus.TargetViewId = Nothing
        Me.UpdateStatus.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateStatus.ToolTip = Nothing
        Me.UpdateStatus.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents Audit As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents Transmit As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents InvertVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateStatus As DevExpress.ExpressApp.Actions.SimpleAction
End Class
