Partial Class ManageOvertimeAndLossTime
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AddAsOvertime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AddAsLossTime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AddOvertimeVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AddLosstimeVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ExemptionLossTime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.NeglectOverTime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateLeave = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelManagedLosstime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelManagedOvertime = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddAsOvertime
        '
        Me.AddAsOvertime.Caption = "Add Overtime On Salary"
        Me.AddAsOvertime.Category = "AddAsOvertime"
        Me.AddAsOvertime.ConfirmationMessage = "Are you sure ?"
        Me.AddAsOvertime.Id = "AddAsOvertime"
        Me.AddAsOvertime.ImageName = Nothing
        Me.AddAsOvertime.Shortcut = Nothing
        Me.AddAsOvertime.Tag = Nothing
        Me.AddAsOvertime.TargetObjectsCriteria = Nothing
        Me.AddAsOvertime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.AddAsOvertime.TargetViewId = Nothing
        Me.AddAsOvertime.ToolTip = Nothing
        Me.AddAsOvertime.TypeOfView = Nothing
        '
        'AddAsLossTime
        '
        Me.AddAsLossTime.Caption = "Add Loss Time On Salary"
        Me.AddAsLossTime.Category = "AddAsLossTime"
        Me.AddAsLossTime.ConfirmationMessage = "Are you sure ?"
        Me.AddAsLossTime.Id = "AddAsLossTime"
        Me.AddAsLossTime.ImageName = Nothing
        Me.AddAsLossTime.Shortcut = Nothing
        Me.AddAsLossTime.Tag = Nothing
        Me.AddAsLossTime.TargetObjectsCriteria = Nothing
        Me.AddAsLossTime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.AddAsLossTime.TargetViewId = Nothing
        Me.AddAsLossTime.ToolTip = Nothing
        Me.AddAsLossTime.TypeOfView = Nothing
        '
        'AddOvertimeVacation
        '
        Me.AddOvertimeVacation.Caption = "Add Vacation Instead Of Overtime"
        Me.AddOvertimeVacation.Category = "AddOvertimeVacation"
        Me.AddOvertimeVacation.ConfirmationMessage = "Are you sure ?"
        Me.AddOvertimeVacation.Id = "AddOvertimeVacation"
        Me.AddOvertimeVacation.ImageName = Nothing
        Me.AddOvertimeVacation.Shortcut = Nothing
        Me.AddOvertimeVacation.Tag = Nothing
        Me.AddOvertimeVacation.TargetObjectsCriteria = Nothing
        Me.AddOvertimeVacation.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.AddOvertimeVacation.TargetViewId = Nothing
        Me.AddOvertimeVacation.ToolTip = Nothing
        Me.AddOvertimeVacation.TypeOfView = Nothing
        '
        'AddLosstimeVacation
        '
        Me.AddLosstimeVacation.Caption = "Add Vacation Instead Of Losstime"
        Me.AddLosstimeVacation.Category = "AddLosstimeVacation"
        Me.AddLosstimeVacation.ConfirmationMessage = "Are you sure ?"
        Me.AddLosstimeVacation.Id = "AddLosstimeVacation"
        Me.AddLosstimeVacation.ImageName = Nothing
        Me.AddLosstimeVacation.Shortcut = Nothing
        Me.AddLosstimeVacation.Tag = Nothing
        Me.AddLosstimeVacation.TargetObjectsCriteria = Nothing
        Me.AddLosstimeVacation.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.AddLosstimeVacation.TargetViewId = Nothing
        Me.AddLosstimeVacation.ToolTip = Nothing
        Me.AddLosstimeVacation.TypeOfView = Nothing
        '
        'ExemptionLossTime
        '
        Me.ExemptionLossTime.Caption = "Exemption"
        Me.ExemptionLossTime.Category = "ExemptionLossTime"
        Me.ExemptionLossTime.ConfirmationMessage = "Are you sure?"
        Me.ExemptionLossTime.Id = "ExemptionLossTime"
        Me.ExemptionLossTime.ImageName = Nothing
        Me.ExemptionLossTime.Shortcut = Nothing
        Me.ExemptionLossTime.Tag = Nothing
        Me.ExemptionLossTime.TargetObjectsCriteria = Nothing
        Me.ExemptionLossTime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.ExemptionLossTime.TargetViewId = Nothing
        Me.ExemptionLossTime.ToolTip = Nothing
        Me.ExemptionLossTime.TypeOfView = Nothing
        '
        'NeglectOverTime
        '
        Me.NeglectOverTime.Caption = "Neglect"
        Me.NeglectOverTime.Category = "NeglectOverTime"
        Me.NeglectOverTime.ConfirmationMessage = "Are you sure?"
        Me.NeglectOverTime.Id = "NeglectOverTime"
        Me.NeglectOverTime.ImageName = Nothing
        Me.NeglectOverTime.Shortcut = Nothing
        Me.NeglectOverTime.Tag = Nothing
        Me.NeglectOverTime.TargetObjectsCriteria = Nothing
        Me.NeglectOverTime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.NeglectOverTime.TargetViewId = Nothing
        Me.NeglectOverTime.ToolTip = Nothing
        Me.NeglectOverTime.TypeOfView = Nothing
        '
        'CreateLeave
        '
        Me.CreateLeave.Caption = "Create Leave"
        Me.CreateLeave.Category = "CreateLeave"
        Me.CreateLeave.ConfirmationMessage = "Are you sure?"
        Me.CreateLeave.Id = "CreateLeave"
        Me.CreateLeave.ImageName = Nothing
        Me.CreateLeave.Shortcut = Nothing
        Me.CreateLeave.Tag = Nothing
        Me.CreateLeave.TargetObjectsCriteria = Nothing
        Me.CreateLeave.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.CreateLeave.TargetViewId = Nothing
        Me.CreateLeave.ToolTip = Nothing
        Me.CreateLeave.TypeOfView = Nothing
        '
        'CancelManagedLosstime
        '
        Me.CancelManagedLosstime.Caption = "Cancel Managed Losstime"
        Me.CancelManagedLosstime.Category = "CancelManagedLosstime"
        Me.CancelManagedLosstime.ConfirmationMessage = "Are you sure?"
        Me.CancelManagedLosstime.Id = "CancelManagedLosstime"
        Me.CancelManagedLosstime.ImageName = Nothing
        Me.CancelManagedLosstime.Shortcut = Nothing
        Me.CancelManagedLosstime.Tag = Nothing
        Me.CancelManagedLosstime.TargetObjectsCriteria = Nothing
        Me.CancelManagedLosstime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.CancelManagedLosstime.TargetViewId = Nothing
        Me.CancelManagedLosstime.ToolTip = Nothing
        Me.CancelManagedLosstime.TypeOfView = Nothing
        '
        'CancelManagedOvertime
        '
        Me.CancelManagedOvertime.Caption = "Cancel Managed Overtime"
        Me.CancelManagedOvertime.Category = "CancelManagedOvertime"
        Me.CancelManagedOvertime.ConfirmationMessage = "Are you sure?"
        Me.CancelManagedOvertime.Id = "CancelManagedOvertime"
        Me.CancelManagedOvertime.ImageName = Nothing
        Me.CancelManagedOvertime.Shortcut = Nothing
        Me.CancelManagedOvertime.Tag = Nothing
        Me.CancelManagedOvertime.TargetObjectsCriteria = Nothing
        Me.CancelManagedOvertime.TargetObjectType = GetType(HR.TimesEmployeeTable)
        Me.CancelManagedOvertime.TargetViewId = Nothing
        Me.CancelManagedOvertime.ToolTip = Nothing
        Me.CancelManagedOvertime.TypeOfView = Nothing

    End Sub

    Friend WithEvents AddAsOvertime As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AddAsLossTime As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AddOvertimeVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents AddLosstimeVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ExemptionLossTime As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents NeglectOverTime As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateLeave As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelManagedLosstime As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelManagedOvertime As DevExpress.ExpressApp.Actions.SimpleAction
End Class
