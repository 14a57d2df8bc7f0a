<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemController
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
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

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ItemPriceChange = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ItemPriceChange
        '
        Me.ItemPriceChange.Caption = "Item Price Change"
        Me.ItemPriceChange.Category = "View"
        Me.ItemPriceChange.ConfirmationMessage = Nothing
        Me.ItemPriceChange.Id = "ItemPriceChange"
        Me.ItemPriceChange.TargetObjectsCriteria = "CanEditItemPrice()"
        Me.ItemPriceChange.TargetObjectType = GetType(Store.ItemH)
        Me.ItemPriceChange.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ItemPriceChange.ToolTip = Nothing
        Me.ItemPriceChange.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents ItemPriceChange As DevExpress.ExpressApp.Actions.SimpleAction
End Class
