Partial Class CreateInventoryVoucherItems
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.Container 的 Dispose 方法需要使用
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Windows 窗体设计器支持所必需的
        Container.Add(Me)

    End Sub
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GetAllItemD = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'GetAllItemD
        '
        Me.GetAllItemD.Caption = "Get All Items"
        Me.GetAllItemD.Category = "GetAllItems"
        Me.GetAllItemD.ConfirmationMessage = Nothing
        Me.GetAllItemD.Id = "GetAllItems"
        Me.GetAllItemD.ImageName = Nothing
        Me.GetAllItemD.Shortcut = Nothing
        Me.GetAllItemD.Tag = Nothing
        Me.GetAllItemD.TargetObjectsCriteria = "[InventoryVoucherDs][].Count() = 0 And [StoreRoom] Is Not Null And [InventoryVoucherS" & _
    "tatus.MakePositive] = False"
        Me.GetAllItemD.TargetObjectType = GetType(Global.Store.InventoryVoucherH)
        Me.GetAllItemD.TargetViewId = Nothing
        Me.GetAllItemD.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.GetAllItemD.ToolTip = Nothing
        Me.GetAllItemD.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'CreateInventoryVoucherItems
        '
        Me.TargetObjectType = GetType(Global.Store.InventoryVoucherH)
        Me.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents GetAllItemD As DevExpress.ExpressApp.Actions.SimpleAction
End Class
