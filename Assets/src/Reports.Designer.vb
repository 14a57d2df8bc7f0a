Partial Class Reports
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

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChoiceActionItem1 As DevExpress.ExpressApp.Actions.ChoiceActionItem = New DevExpress.ExpressApp.Actions.ChoiceActionItem()
        Me.AssetsFundReport = New DevExpress.ExpressApp.Actions.SingleChoiceAction(Me.components)
        '
        'AssetsFundReport
        '
        Me.AssetsFundReport.Caption = "Assets Fund Report"
        Me.AssetsFundReport.ConfirmationMessage = Nothing
        Me.AssetsFundReport.Id = "AssetsFundReport"
        Me.AssetsFundReport.ImageName = "BO_Report"
        ChoiceActionItem1.Caption = "تقرير الموازنة للأصل"
        ChoiceActionItem1.Data = "1"
        ChoiceActionItem1.ImageName = Nothing
        ChoiceActionItem1.Shortcut = Nothing
        ChoiceActionItem1.ToolTip = Nothing
        Me.AssetsFundReport.Items.Add(ChoiceActionItem1)
        Me.AssetsFundReport.ItemType = DevExpress.ExpressApp.Actions.SingleChoiceActionItemType.ItemIsOperation
        Me.AssetsFundReport.TargetObjectType = GetType(assetsAsset)
        Me.AssetsFundReport.ToolTip = Nothing

    End Sub
    Friend WithEvents AssetsFundReport As DevExpress.ExpressApp.Actions.SingleChoiceAction
End Class
