Partial Class AddBonusForAll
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
        Me.AddBonusForAllEmp = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddBonusForAllEmp
        '
        Me.AddBonusForAllEmp.Caption = "Add Bonus For All Employees"
        Me.AddBonusForAllEmp.Category = "AddBonusForAllEmp"
        Me.AddBonusForAllEmp.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.AddBonusForAllEmp.Id = "AddBonusForAllEmp"
        Me.AddBonusForAllEmp.ImageName = Nothing
        Me.AddBonusForAllEmp.Shortcut = Nothing
        Me.AddBonusForAllEmp.Tag = Nothing
        Me.AddBonusForAllEmp.TargetObjectsCriteria = Nothing
        Me.AddBonusForAllEmp.TargetObjectType = GetType(HR.TestObjectForBonus)
        Me.AddBonusForAllEmp.TargetViewId = ""
        Me.AddBonusForAllEmp.ToolTip = Nothing
        Me.AddBonusForAllEmp.TypeOfView = GetType(DevExpress.ExpressApp.View)

    End Sub
    Friend WithEvents AddBonusForAllEmp As DevExpress.ExpressApp.Actions.SimpleAction

End Class
