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
        Me.SimpleAction1 = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'SimpleAction1
        '
        Me.SimpleAction1.Caption = "Import Cheques"
        Me.SimpleAction1.Category = "ImportCheques"
        Me.SimpleAction1.ConfirmationMessage = Nothing
        Me.SimpleAction1.Id = "ImportCheques"
        Me.SimpleAction1.ImageName = Nothing
        Me.SimpleAction1.Shortcut = Nothing
        Me.SimpleAction1.Tag = Nothing
        Me.SimpleAction1.TargetObjectsCriteria = Nothing
        Me.SimpleAction1.TargetViewId = "FundAccountingSys.Module.tblJournalVoucherH_DetailView"
        Me.SimpleAction1.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.SimpleAction1.ToolTip = Nothing
        Me.SimpleAction1.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents SimpleAction1 As DevExpress.ExpressApp.Actions.SimpleAction
End Class
