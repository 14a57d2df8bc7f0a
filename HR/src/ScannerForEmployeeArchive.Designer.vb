<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScannerForEmployeeArchive
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.scan = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'scan
        '
        Me.scan.ActionMeaning = DevExpress.ExpressApp.Actions.ActionMeaning.Accept
        Me.scan.Caption = "scan"
        Me.scan.Category = "scan"
        Me.scan.ConfirmationMessage = Nothing
        Me.scan.Id = "scanController"
        Me.scan.TargetObjectType = GetType(HR.EmployeeArchive)
        Me.scan.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.scan.ToolTip = Nothing
        Me.scan.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents scan As DevExpress.ExpressApp.Actions.SimpleAction
End Class
