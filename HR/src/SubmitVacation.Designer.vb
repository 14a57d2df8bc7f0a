Partial Class SubmitVacation
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    'ViewController overrides dispose to clean up the component list.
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
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BtnHrAcceptVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnHrRejectVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnSupervisorAcceptVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnSupervisorRejectVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnSupervisorAcceptLeave = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnSupervisorRejectLeave = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnHrAcceptLeave = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BtnHrRejectLeave = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'BtnHrAcceptVacation
        '
        Me.BtnHrAcceptVacation.Caption = "Accept"
        Me.BtnHrAcceptVacation.Category = "BtnHrAcceptVacation"
        Me.BtnHrAcceptVacation.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnHrAcceptVacation.Id = "BtnHrAcceptVacation"
        Me.BtnHrAcceptVacation.ImageName = Nothing
        Me.BtnHrAcceptVacation.Shortcut = Nothing
        Me.BtnHrAcceptVacation.Tag = Nothing
        Me.BtnHrAcceptVacation.TargetObjectsCriteria = Nothing
        Me.BtnHrAcceptVacation.TargetObjectType = GetType(HR.Vacation)
        Me.BtnHrAcceptVacation.TargetViewId = Nothing
        Me.BtnHrAcceptVacation.ToolTip = Nothing
        Me.BtnHrAcceptVacation.TypeOfView = Nothing
        '
        'BtnHrRejectVacation
        '
        Me.BtnHrRejectVacation.Caption = "Reject"
        Me.BtnHrRejectVacation.Category = "BtnHrRejectVacation"
        Me.BtnHrRejectVacation.ConfirmationMessage = "Are you sure?"
        Me.BtnHrRejectVacation.Id = "BtnHrRejectVacation"
        Me.BtnHrRejectVacation.ImageName = Nothing
        Me.BtnHrRejectVacation.Shortcut = Nothing
        Me.BtnHrRejectVacation.Tag = Nothing
        Me.BtnHrRejectVacation.TargetObjectsCriteria = Nothing
        Me.BtnHrRejectVacation.TargetObjectType = GetType(HR.Vacation)
        Me.BtnHrRejectVacation.TargetViewId = Nothing
        Me.BtnHrRejectVacation.ToolTip = Nothing
        Me.BtnHrRejectVacation.TypeOfView = Nothing
        '
        'BtnSupervisorAcceptVacation
        '
        Me.BtnSupervisorAcceptVacation.Caption = "Accept"
        Me.BtnSupervisorAcceptVacation.Category = "BtnSupervisorAcceptVacation"
        Me.BtnSupervisorAcceptVacation.ConfirmationMessage = Nothing
        Me.BtnSupervisorAcceptVacation.Id = "BtnSupervisorAcceptVacation"
        Me.BtnSupervisorAcceptVacation.ImageName = Nothing
        Me.BtnSupervisorAcceptVacation.Shortcut = Nothing
        Me.BtnSupervisorAcceptVacation.Tag = Nothing
        Me.BtnSupervisorAcceptVacation.TargetObjectsCriteria = Nothing
        Me.BtnSupervisorAcceptVacation.TargetObjectType = GetType(HR.Vacation)
        Me.BtnSupervisorAcceptVacation.TargetViewId = Nothing
        Me.BtnSupervisorAcceptVacation.ToolTip = Nothing
        Me.BtnSupervisorAcceptVacation.TypeOfView = Nothing
        '
        'BtnSupervisorRejectVacation
        '
        Me.BtnSupervisorRejectVacation.Caption = "Reject"
        Me.BtnSupervisorRejectVacation.Category = "BtnSupervisorRejectVacation"
        Me.BtnSupervisorRejectVacation.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnSupervisorRejectVacation.Id = "BtnSupervisorRejectVacation"
        Me.BtnSupervisorRejectVacation.ImageName = Nothing
        Me.BtnSupervisorRejectVacation.Shortcut = Nothing
        Me.BtnSupervisorRejectVacation.Tag = Nothing
        Me.BtnSupervisorRejectVacation.TargetObjectsCriteria = Nothing
        Me.BtnSupervisorRejectVacation.TargetObjectType = GetType(HR.Vacation)
        Me.BtnSupervisorRejectVacation.TargetViewId = Nothing
        Me.BtnSupervisorRejectVacation.ToolTip = Nothing
        Me.BtnSupervisorRejectVacation.TypeOfView = Nothing
        '
        'BtnSupervisorAcceptLeave
        '
        Me.BtnSupervisorAcceptLeave.Caption = "Accept"
        Me.BtnSupervisorAcceptLeave.Category = "BtnSupervisorAcceptLeave"
        Me.BtnSupervisorAcceptLeave.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnSupervisorAcceptLeave.Id = "BtnSupervisorAcceptLeave"
        Me.BtnSupervisorAcceptLeave.ImageName = Nothing
        Me.BtnSupervisorAcceptLeave.Shortcut = Nothing
        Me.BtnSupervisorAcceptLeave.Tag = Nothing
        Me.BtnSupervisorAcceptLeave.TargetObjectsCriteria = Nothing
        Me.BtnSupervisorAcceptLeave.TargetObjectType = GetType(HR.Leave)
        Me.BtnSupervisorAcceptLeave.TargetViewId = Nothing
        Me.BtnSupervisorAcceptLeave.ToolTip = Nothing
        Me.BtnSupervisorAcceptLeave.TypeOfView = Nothing
        '
        'BtnSupervisorRejectLeave
        '
        Me.BtnSupervisorRejectLeave.Caption = "Reject"
        Me.BtnSupervisorRejectLeave.Category = "BtnSupervisorRejectLeave"
        Me.BtnSupervisorRejectLeave.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnSupervisorRejectLeave.Id = "BtnSupervisorRejectLeave"
        Me.BtnSupervisorRejectLeave.ImageName = Nothing
        Me.BtnSupervisorRejectLeave.Shortcut = Nothing
        Me.BtnSupervisorRejectLeave.Tag = Nothing
        Me.BtnSupervisorRejectLeave.TargetObjectsCriteria = Nothing
        Me.BtnSupervisorRejectLeave.TargetObjectType = GetType(HR.Leave)
        Me.BtnSupervisorRejectLeave.TargetViewId = Nothing
        Me.BtnSupervisorRejectLeave.ToolTip = Nothing
        Me.BtnSupervisorRejectLeave.TypeOfView = Nothing
        '
        'BtnHrAcceptLeave
        '
        Me.BtnHrAcceptLeave.Caption = "Accept"
        Me.BtnHrAcceptLeave.Category = "BtnHrAcceptLeave"
        Me.BtnHrAcceptLeave.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnHrAcceptLeave.Id = "BtnHrAcceptLeave"
        Me.BtnHrAcceptLeave.ImageName = Nothing
        Me.BtnHrAcceptLeave.Shortcut = Nothing
        Me.BtnHrAcceptLeave.Tag = Nothing
        Me.BtnHrAcceptLeave.TargetObjectsCriteria = Nothing
        Me.BtnHrAcceptLeave.TargetObjectType = GetType(HR.Leave)
        Me.BtnHrAcceptLeave.TargetViewId = Nothing
        Me.BtnHrAcceptLeave.ToolTip = Nothing
        Me.BtnHrAcceptLeave.TypeOfView = Nothing
        '
        'BtnHrRejectLeave
        '
        Me.BtnHrRejectLeave.Caption = "Reject"
        Me.BtnHrRejectLeave.Category = "BtnHrRejectLeave"
        Me.BtnHrRejectLeave.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.BtnHrRejectLeave.Id = "BtnHrRejectLeave"
        Me.BtnHrRejectLeave.ImageName = Nothing
        Me.BtnHrRejectLeave.Shortcut = Nothing
        Me.BtnHrRejectLeave.Tag = Nothing
        Me.BtnHrRejectLeave.TargetObjectsCriteria = Nothing
        Me.BtnHrRejectLeave.TargetObjectType = GetType(HR.Leave)
        Me.BtnHrRejectLeave.TargetViewId = Nothing
        Me.BtnHrRejectLeave.ToolTip = Nothing
        Me.BtnHrRejectLeave.TypeOfView = Nothing

    End Sub

    Friend WithEvents BtnHrAcceptVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnHrRejectVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnSupervisorAcceptVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnSupervisorRejectVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnSupervisorAcceptLeave As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnSupervisorRejectLeave As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnHrAcceptLeave As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BtnHrRejectLeave As DevExpress.ExpressApp.Actions.SimpleAction
End Class
