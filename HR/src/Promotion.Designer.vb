<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Promotion
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.Container overrides Dispose to dispose the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PromotEmployee = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdatePromotion = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'PromotEmployee
        '
        Me.PromotEmployee.Caption = "Promot"
        Me.PromotEmployee.Category = "EmployeePromotion"
        Me.PromotEmployee.ConfirmationMessage = "Are you sure ?"
        Me.PromotEmployee.Id = "PromotEmployee"
        Me.PromotEmployee.ImageName = Nothing
        Me.PromotEmployee.Shortcut = Nothing
        Me.PromotEmployee.Tag = Nothing
        Me.PromotEmployee.TargetObjectsCriteria = Nothing
        Me.PromotEmployee.TargetObjectType = GetType(HrEmployee)
        Me.PromotEmployee.TargetViewId = ""
        Me.PromotEmployee.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.PromotEmployee.ToolTip = Nothing
        Me.PromotEmployee.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdatePromotion
        '
        Me.UpdatePromotion.Caption = "Update Promotion"
        Me.UpdatePromotion.Category = "UpdatePromotion"
        Me.UpdatePromotion.ConfirmationMessage = "Are You Sure ?"
        Me.UpdatePromotion.Id = "UpdatePromotion"
        Me.UpdatePromotion.ImageName = Nothing
        Me.UpdatePromotion.Shortcut = Nothing
        Me.UpdatePromotion.Tag = Nothing
        Me.UpdatePromotion.TargetObjectsCriteria = Nothing
        Me.UpdatePromotion.TargetObjectType = GetType(HrEmployee)
        Me.UpdatePromotion.TargetViewId = ""
        Me.UpdatePromotion.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdatePromotion.ToolTip = Nothing
        Me.UpdatePromotion.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents PromotEmployee As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdatePromotion As DevExpress.ExpressApp.Actions.SimpleAction

End Class
