<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PromotAllEmp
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PromotAllEmployees = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.SelectAllEmp = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UnselectAllEmp = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'PromotAllEmployees
        '
        Me.PromotAllEmployees.Caption = "Promot All Employees"
        Me.PromotAllEmployees.Category = "View"
        Me.PromotAllEmployees.ConfirmationMessage = "Are You sure ?"
        Me.PromotAllEmployees.Id = "PromotAllEmployees"
        Me.PromotAllEmployees.ImageName = "Action_Workflow_Activate"
        Me.PromotAllEmployees.Shortcut = Nothing
        Me.PromotAllEmployees.Tag = Nothing
        Me.PromotAllEmployees.TargetObjectsCriteria = Nothing
        Me.PromotAllEmployees.TargetObjectType = GetType(HR.HrEmployee)
        Me.PromotAllEmployees.TargetViewId = "PromotionEmployee_Listview"
        Me.PromotAllEmployees.TargetViewNesting = DevExpress.ExpressApp.Nesting.Nested
        Me.PromotAllEmployees.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.PromotAllEmployees.ToolTip = Nothing
        Me.PromotAllEmployees.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'SelectAllEmp
        '
        Me.SelectAllEmp.Caption = "Select All Employees"
        Me.SelectAllEmp.Category = "View"
        Me.SelectAllEmp.ConfirmationMessage = Nothing
        Me.SelectAllEmp.Id = "SelectAllEmp"
        Me.SelectAllEmp.ImageName = "State_Validation_Valid"
        Me.SelectAllEmp.Shortcut = Nothing
        Me.SelectAllEmp.Tag = Nothing
        Me.SelectAllEmp.TargetObjectsCriteria = Nothing
        Me.SelectAllEmp.TargetObjectType = GetType(HR.HrEmployee)
        Me.SelectAllEmp.TargetViewId = "PromotionEmployee_Listview"
        Me.SelectAllEmp.TargetViewNesting = DevExpress.ExpressApp.Nesting.Nested
        Me.SelectAllEmp.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.SelectAllEmp.ToolTip = Nothing
        Me.SelectAllEmp.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'UnselectAllEmp
        '
        Me.UnselectAllEmp.Caption = "Unselect All Employees"
        Me.UnselectAllEmp.Category = "View"
        Me.UnselectAllEmp.ConfirmationMessage = Nothing
        Me.UnselectAllEmp.Id = "UnselectAllEmp"
        Me.UnselectAllEmp.ImageName = "State_Validation_Skipped"
        Me.UnselectAllEmp.Shortcut = Nothing
        Me.UnselectAllEmp.Tag = Nothing
        Me.UnselectAllEmp.TargetObjectsCriteria = Nothing
        Me.UnselectAllEmp.TargetObjectType = GetType(HR.HrEmployee)
        Me.UnselectAllEmp.TargetViewId = "PromotionEmployee_Listview"
        Me.UnselectAllEmp.TargetViewNesting = DevExpress.ExpressApp.Nesting.Nested
        Me.UnselectAllEmp.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.UnselectAllEmp.ToolTip = Nothing
        Me.UnselectAllEmp.TypeOfView = GetType(DevExpress.ExpressApp.ListView)

    End Sub
    Friend WithEvents PromotAllEmployees As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents SelectAllEmp As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UnselectAllEmp As DevExpress.ExpressApp.Actions.SimpleAction
End Class
