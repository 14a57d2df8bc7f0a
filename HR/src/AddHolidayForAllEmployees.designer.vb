Partial Class AddHolidayForAllEmployees
    Inherits DevExpress.ExpressApp.ViewController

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AddHoliday = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddHoliday
        '
        Me.AddHoliday.Caption = "Add Holiday"
        Me.AddHoliday.Category = "AddHoliday"
        Me.AddHoliday.ConfirmationMessage = "هل أنت متأكد من العملية ؟"
        Me.AddHoliday.Id = "AddHoliday"
        Me.AddHoliday.ImageName = Nothing
        Me.AddHoliday.Shortcut = Nothing
        Me.AddHoliday.Tag = Nothing
        Me.AddHoliday.TargetObjectsCriteria = Nothing
        Me.AddHoliday.TargetObjectType = GetType(HR.HolidayForAll)
        Me.AddHoliday.TargetViewId = Nothing
        Me.AddHoliday.ToolTip = Nothing
        Me.AddHoliday.TypeOfView = Nothing

    End Sub
    Friend WithEvents AddHoliday As DevExpress.ExpressApp.Actions.SimpleAction
End Class
