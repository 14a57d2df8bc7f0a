<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportCheques
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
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

    'Required by the DevExpress Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ImportChequesAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ImportChequesAction
        '
        Me.ImportChequesAction.Caption = "Import Cheques"
        Me.ImportChequesAction.Category = "ImportCheques"
        Me.ImportChequesAction.ConfirmationMessage = Nothing
        Me.ImportChequesAction.Id = "ImportCheques"
        Me.ImportChequesAction.ImageName = Nothing
        Me.ImportChequesAction.Shortcut = Nothing
        Me.ImportChequesAction.Tag = Nothing
        Me.ImportChequesAction.TargetObjectsCriteria = Nothing
        Me.ImportChequesAction.TargetViewId = "FundAccountingSys.Module.tblJournalVoucherH_DetailView"
        Me.ImportChequesAction.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ImportChequesAction.ToolTip = Nothing
        Me.ImportChequesAction.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents ImportChequesAction As DevExpress.ExpressApp.Actions.SimpleAction
End Class
