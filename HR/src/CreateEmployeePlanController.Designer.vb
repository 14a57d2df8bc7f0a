Partial Class CreateEmployeePlanController
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.IContainer overridden by a Class constructor
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'The controller overrides Dispose to clean up the component list.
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
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CreateEmpPlan = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateTempPlan = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CheckAllEmployees = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UnCheckAllEmployees = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'CreateEmpPlan
        '
        Me.CreateEmpPlan.Caption = "Save"
        Me.CreateEmpPlan.Category = "CreatePlan"
        Me.CreateEmpPlan.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CreateEmpPlan.Id = "CreatePlan"
        Me.CreateEmpPlan.ImageName = Nothing
        Me.CreateEmpPlan.Shortcut = Nothing
        Me.CreateEmpPlan.Tag = Nothing
        Me.CreateEmpPlan.TargetObjectsCriteria = Nothing
        Me.CreateEmpPlan.TargetObjectType = GetType(HR.TempCreateEmployeePlan)
        Me.CreateEmpPlan.TargetViewId = Nothing
        Me.CreateEmpPlan.ToolTip = Nothing
        Me.CreateEmpPlan.TypeOfView = Nothing
        '
        'CreateTempPlan
        '
        Me.CreateTempPlan.Caption = "Create Temp Plan For Employees"
        Me.CreateTempPlan.Category = "CreateTempPlan"
        Me.CreateTempPlan.Id = "CreateTempPlan"
        Me.CreateTempPlan.ImageName = Nothing
        Me.CreateTempPlan.Shortcut = Nothing
        Me.CreateTempPlan.Tag = Nothing
        Me.CreateTempPlan.TargetObjectsCriteria = Nothing
        Me.CreateTempPlan.TargetObjectType = GetType(HR.TempCreateEmployeePlan)
        Me.CreateTempPlan.TargetViewId = Nothing
        Me.CreateTempPlan.ToolTip = Nothing
        Me.CreateTempPlan.TypeOfView = Nothing
        '
        'CheckAllEmployees
        '
        Me.CheckAllEmployees.Caption = "Check All Employees"
        Me.CheckAllEmployees.Category = "CheckAllEmployees"
        Me.CheckAllEmployees.ConfirmationMessage = Nothing
        Me.CheckAllEmployees.Id = "CheckAllEmployees"
        Me.CheckAllEmployees.ImageName = Nothing
        Me.CheckAllEmployees.Shortcut = Nothing
        Me.CheckAllEmployees.Tag = Nothing
        Me.CheckAllEmployees.TargetObjectsCriteria = Nothing
        Me.CheckAllEmployees.TargetObjectType = GetType(HR.HrEmployee)
        Me.CheckAllEmployees.TargetViewId = Nothing
        Me.CheckAllEmployees.ToolTip = Nothing
        Me.CheckAllEmployees.TypeOfView = Nothing
        '
        'UnCheckAllEmployees
        '
        Me.UnCheckAllEmployees.Caption = "Uncheck All Employees"
        Me.UnCheckAllEmployees.Category = "UnCheckAllEmployees"
        Me.UnCheckAllEmployees.ConfirmationMessage = Nothing
        Me.UnCheckAllEmployees.Id = "UnCheckAllEmployees"
        Me.UnCheckAllEmployees.ImageName = Nothing
        Me.UnCheckAllEmployees.Shortcut = Nothing
        Me.UnCheckAllEmployees.Tag = Nothing
        Me.UnCheckAllEmployees.TargetObjectsCriteria = Nothing
        Me.UnCheckAllEmployees.TargetObjectType = GetType(HR.HrEmployee)
        Me.UnCheckAllEmployees.TargetViewId = Nothing
        Me.UnCheckAllEmployees.ToolTip = Nothing
        Me.UnCheckAllEmployees.TypeOfView = Nothing

    End Sub
    Friend WithEvents CreateEmpPlan As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateTempPlan As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CheckAllEmployees As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UnCheckAllEmployees As DevExpress.ExpressApp.Actions.SimpleAction

End Class
