Partial Class AddAllowanceForAllEmployees
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.IContainer overload added for Windows Forms designer support. 
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support 
        Container.Add(Me)
    End Sub

    'UserControl overrides Dispose to clean up the component list. 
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
        Me.AddAllowanceToAll = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AddAllowanceToSelectedEmployees = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.EditForAllEmployees = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddAllowanceToAll
        '
        Me.AddAllowanceToAll.Caption = "Add allowance to all"
        Me.AddAllowanceToAll.Category = "AddAllowanceToAll"
        Me.AddAllowanceToAll.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.AddAllowanceToAll.Id = "AddAllowanceToAll"
        Me.AddAllowanceToAll.ImageName = Nothing
        Me.AddAllowanceToAll.Shortcut = Nothing
        Me.AddAllowanceToAll.Tag = Nothing
        Me.AddAllowanceToAll.TargetObjectsCriteria = Nothing
        Me.AddAllowanceToAll.TargetObjectType = GetType(HR.AllowanceD)
        Me.AddAllowanceToAll.TargetViewId = ""
        Me.AddAllowanceToAll.ToolTip = Nothing
        Me.AddAllowanceToAll.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'AddAllowanceToSelectedEmployees
        '
        Me.AddAllowanceToSelectedEmployees.Caption = "Add Allowance To Selected"
        Me.AddAllowanceToSelectedEmployees.Category = "AddAllowanceToSelectedEmployees"
        Me.AddAllowanceToSelectedEmployees.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.AddAllowanceToSelectedEmployees.Id = "AddAllowanceToSelectedEmployees"
        Me.AddAllowanceToSelectedEmployees.ImageName = Nothing
        Me.AddAllowanceToSelectedEmployees.Shortcut = Nothing
        Me.AddAllowanceToSelectedEmployees.Tag = Nothing
        Me.AddAllowanceToSelectedEmployees.TargetObjectsCriteria = Nothing
        Me.AddAllowanceToSelectedEmployees.TargetObjectType = GetType(HR.HrEmployee)
        Me.AddAllowanceToSelectedEmployees.TargetViewId = "AllowanceD_AllEmployees_ListView"
        Me.AddAllowanceToSelectedEmployees.TargetViewNesting = DevExpress.ExpressApp.Nesting.Nested
        Me.AddAllowanceToSelectedEmployees.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.AddAllowanceToSelectedEmployees.ToolTip = Nothing
        Me.AddAllowanceToSelectedEmployees.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'EditForAllEmployees
        '
        Me.EditForAllEmployees.Caption = "Update For All Employees"
        Me.EditForAllEmployees.Category = "EditForAllEmployees"
        Me.EditForAllEmployees.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.EditForAllEmployees.Id = "EditForAllEmployees"
        Me.EditForAllEmployees.ImageName = Nothing
        Me.EditForAllEmployees.Shortcut = Nothing
        Me.EditForAllEmployees.Tag = Nothing
        Me.EditForAllEmployees.TargetObjectsCriteria = Nothing
        Me.EditForAllEmployees.TargetObjectType = GetType(HR.AllowanceD)
        Me.EditForAllEmployees.TargetViewId = ""
        Me.EditForAllEmployees.ToolTip = Nothing
        Me.EditForAllEmployees.TypeOfView = GetType(DevExpress.ExpressApp.View)

    End Sub
    Friend WithEvents AddAllowanceToAll As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AddAllowanceToSelectedEmployees As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents EditForAllEmployees As DevExpress.ExpressApp.Actions.SimpleAction

End Class
