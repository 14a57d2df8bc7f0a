Partial Class PurchaseProcesses
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    'System.ComponentModel.IContainer component management.
    Private components As System.ComponentModel.IContainer

    '<summary>
    '  Releases resources used by the controller.
    '</summary>
    '<param name="disposing">true to release
    'both managed and unmanaged resources; false to release
    'only unmanaged resources.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose( _
    ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents QuatationRequests As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BidRequests As DevExpress.ExpressApp.Actions.SimpleAction

    '<summary>
    '  Required method for Designer 
    '  support - do not modify
    '  the following code.
    '</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Me.QuatationRequests = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BidRequests = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'QuatationRequests
        '
        Me.QuatationRequests.Caption = "Generate Quatation Requests"
        Me.QuatationRequests.Category = "MyCategory"
        Me.QuatationRequests.ConfirmationMessage = Nothing
        Me.QuatationRequests.Id = "GenerateQuatationRequests"
        Me.QuatationRequests.ImageName = Nothing
        Me.QuatationRequests.Shortcut = Nothing
        Me.QuatationRequests.Tag = Nothing
        Me.QuatationRequests.TargetObjectsCriteria = "PurchaseVoucherType = 1 AND PurchaseVoucherStatus.MakePositive = False"
        Me.QuatationRequests.TargetViewId = Nothing
        Me.QuatationRequests.ToolTip = Nothing
        Me.QuatationRequests.TypeOfView = Nothing
        '
        'BidRequests
        '
        Me.BidRequests.Caption = "Generate Bid Requests"
        Me.BidRequests.Category = "MyCategory"
        Me.BidRequests.ConfirmationMessage = Nothing
        Me.BidRequests.Id = "GenrateBidsRequests"
        Me.BidRequests.ImageName = Nothing
        Me.BidRequests.Shortcut = Nothing
        Me.BidRequests.Tag = Nothing
        Me.BidRequests.TargetObjectsCriteria = "PurchaseVoucherType = 2 AND PurchaseVoucherStatus.MakePositive = False"
        Me.BidRequests.TargetViewId = Nothing
        Me.BidRequests.ToolTip = Nothing
        Me.BidRequests.TypeOfView = Nothing
        '
        'PurchaseProcesses
        '
        Me.TargetObjectType = GetType(Store.PurchaseVoucherH)
        Me.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub

End Class
