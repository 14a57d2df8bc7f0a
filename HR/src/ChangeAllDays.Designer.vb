Partial Class ChangeAllDays
    Inherits DevExpress.ExpressApp.ViewController

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    ' Component overrides Dispose to clean up. Do not modify
    ' this method using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Me.ChangeForAllDays = New DevExpress.ExpressApp.Actions.SimpleAction(components)
        Me.ChangesForAllDaysOfWeek = New DevExpress.ExpressApp.Actions.SimpleAction(components)
        Me.ReverseChangesOnTimeAttendance = New DevExpress.ExpressApp.Actions.SimpleAction(components)
        '
        'ChangeForAllDays
        '
        Me.ChangeForAllDays.Caption = "ChangeForAllDays"
        Me.ChangeForAllDays.Category = "ChangeForAllDays"
        Me.ChangeForAllDays.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ChangeForAllDays.Id = "ChangeForAllDays"
        Me.ChangeForAllDays.ImageName = Nothing
        Me.ChangeForAllDays.Shortcut = Nothing
        Me.ChangeForAllDays.Tag = Nothing
        Me.ChangeForAllDays.TargetObjectsCriteria = Nothing
        Me.ChangeForAllDays.TargetObjectType = GetType(CalendarTable)
        Me.ChangeForAllDays.TargetViewId = ""
        Me.ChangeForAllDays.ToolTip = Nothing
        Me.ChangeForAllDays.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'ChangesForAllDaysOfWeek
        '
        Me.ChangesForAllDaysOfWeek.Caption = "Changes For All Days Of Week"
        Me.ChangesForAllDaysOfWeek.Category = "ChangesForAllDaysOfWeek"
        Me.ChangesForAllDaysOfWeek.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ChangesForAllDaysOfWeek.Id = "ChangesForAllDaysOfWeek"
        Me.ChangesForAllDaysOfWeek.ImageName = Nothing
        Me.ChangesForAllDaysOfWeek.Shortcut = Nothing
        Me.ChangesForAllDaysOfWeek.Tag = Nothing
        Me.ChangesForAllDaysOfWeek.TargetObjectsCriteria = Nothing
        Me.ChangesForAllDaysOfWeek.TargetObjectType = GetType(CalendarTable)
        Me.ChangesForAllDaysOfWeek.TargetViewId = ""
        Me.ChangesForAllDaysOfWeek.ToolTip = Nothing
        Me.ChangesForAllDaysOfWeek.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'ReverseChangesOnTimeAttendance
        '
        Me.ReverseChangesOnTimeAttendance.Caption = "Reverse Changes On Time Attendance"
        Me.ReverseChangesOnTimeAttendance.Category = "ReverseChangesOnTimeAttendance"
        Me.ReverseChangesOnTimeAttendance.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ReverseChangesOnTimeAttendance.Id = "ReverseChangesOnTimeAttendance"
        Me.ReverseChangesOnTimeAttendance.ImageName = Nothing
        Me.ReverseChangesOnTimeAttendance.Shortcut = Nothing
        Me.ReverseChangesOnTimeAttendance.Tag = Nothing
        Me.ReverseChangesOnTimeAttendance.TargetObjectsCriteria = Nothing
        Me.ReverseChangesOnTimeAttendance.TargetObjectType = GetType(CalendarTable)
        Me.ReverseChangesOnTimeAttendance.TargetViewId = Nothing
        Me.ReverseChangesOnTimeAttendance.ToolTip = Nothing
        Me.ReverseChangesOnTimeAttendance.TypeOfView = Nothing

    End Sub

    Friend WithEvents ChangeForAllDays As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ChangesForAllDaysOfWeek As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ReverseChangesOnTimeAttendance As DevExpress.ExpressApp.Actions.SimpleAction
End Class
