Partial Class CreateNewVacationBalance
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
        Me.NewVacationBalance = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.NewEmpBonuses = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)

        '
        'NewVacationBalance
        '
        Me.NewVacationBalance.Caption = "New"
        Me.NewVacationBalance.Category = "ObjectsCreation"
        Me.NewVacationBalance.ConfirmationMessage = Nothing
        Me.NewVacationBalance.Id = "NewVacationBalance"
        Me.NewVacationBalance.ImageName = "Action_New"
        Me.NewVacationBalance.Shortcut = Nothing
        Me.NewVacationBalance.Tag = Nothing
        Me.NewVacationBalance.TargetObjectsCriteria = Nothing
        Me.NewVacationBalance.TargetObjectType = GetType(HR.HrEmployee)
        Me.NewVacationBalance.TargetViewId = "EmployeeVacationBalance_HrEmployee_ListView"
        Me.NewVacationBalance.ToolTip = Nothing
        Me.NewVacationBalance.TypeOfView = Nothing
        '
        'NewEmpBonuses
        '
        Me.NewEmpBonuses.Caption = "New"
        Me.NewEmpBonuses.Category = "ObjectsCreation"
        Me.NewEmpBonuses.ConfirmationMessage = Nothing
        Me.NewEmpBonuses.Id = "NewEmpBonuses"
        Me.NewEmpBonuses.ImageName = "Action_New"
        Me.NewEmpBonuses.Shortcut = Nothing
        Me.NewEmpBonuses.Tag = Nothing
        Me.NewEmpBonuses.TargetObjectsCriteria = Nothing
        Me.NewEmpBonuses.TargetObjectType = GetType(HR.HrEmployee)
        Me.NewEmpBonuses.TargetViewId = "HrEmployee_ListView_ForEmpBonusDeduct"
        Me.NewEmpBonuses.ToolTip = Nothing
        Me.NewEmpBonuses.TypeOfView = Nothing

    End Sub
    Friend WithEvents NewVacationBalance As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents NewEmpBonuses As DevExpress.ExpressApp.Actions.SimpleAction


End Class
