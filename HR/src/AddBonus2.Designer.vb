Partial Class AddBonus2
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
        Me.AddBonus = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddBonus
        '
        Me.AddBonus.Caption = "Add Bonus"
        Me.AddBonus.Category = "AddBonus"
        Me.AddBonus.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.AddBonus.Id = "AddBonus"
        Me.AddBonus.ImageName = Nothing
        Me.AddBonus.Shortcut = Nothing
        Me.AddBonus.Tag = Nothing
        Me.AddBonus.TargetObjectsCriteria = Nothing
        Me.AddBonus.TargetObjectType = GetType(HR.TestObjectForBonus)
        Me.AddBonus.TargetViewId = Nothing
        Me.AddBonus.ToolTip = Nothing
        Me.AddBonus.TypeOfView = Nothing

    End Sub
    Friend WithEvents AddBonus As DevExpress.ExpressApp.Actions.SimpleAction

End Class
