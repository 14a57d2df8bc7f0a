Partial Class ctrFixedAssetsDocStatus
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        Container.Add(Me)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.UpdateCapitalizationVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateSaleVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateExclusionVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateTransferVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateCustodyVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateReturnsCustodyVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CalculatingDepreciation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateDepreciationVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'UpdateCapitalizationVoucher
        '
        Me.UpdateCapitalizationVoucher.Caption = "تحديث الحالة"
        Me.UpdateCapitalizationVoucher.Category = "View"
        Me.UpdateCapitalizationVoucher.ConfirmationMessage = Nothing
        Me.UpdateCapitalizationVoucher.Id = "UpdateCapitalizationVoucher"
        Me.UpdateCapitalizationVoucher.ImageName = "Action_Grant"
        Me.UpdateCapitalizationVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateCapitalizationVoucher.TargetObjectType = GetType(assetsCapitalizationVoucherH)
        Me.UpdateCapitalizationVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateCapitalizationVoucher.ToolTip = Nothing
        Me.UpdateCapitalizationVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateSaleVoucher
        '
        Me.UpdateSaleVoucher.Caption = "تحديث الحالة"
        Me.UpdateSaleVoucher.Category = "View"
        Me.UpdateSaleVoucher.ConfirmationMessage = Nothing
        Me.UpdateSaleVoucher.Id = "UpdateSaleVoucher"
        Me.UpdateSaleVoucher.ImageName = "Action_Grant"
        Me.UpdateSaleVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateSaleVoucher.TargetObjectType = GetType(assetsSaleVoucherH)
        Me.UpdateSaleVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateSaleVoucher.ToolTip = Nothing
        Me.UpdateSaleVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateExclusionVoucher
        '
        Me.UpdateExclusionVoucher.Caption = "تحديث الحالة"
        Me.UpdateExclusionVoucher.Category = "View"
        Me.UpdateExclusionVoucher.ConfirmationMessage = Nothing
        Me.UpdateExclusionVoucher.Id = "UpdateExclusionVoucher"
        Me.UpdateExclusionVoucher.ImageName = "Action_Grant"
        Me.UpdateExclusionVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateExclusionVoucher.TargetObjectType = GetType(assetsExclusionVoucherH)
        Me.UpdateExclusionVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateExclusionVoucher.ToolTip = Nothing
        Me.UpdateExclusionVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateTransferVoucher
        '
        Me.UpdateTransferVoucher.Caption = "تحديث الحالة"
        Me.UpdateTransferVoucher.Category = "View"
        Me.UpdateTransferVoucher.ConfirmationMessage = Nothing
        Me.UpdateTransferVoucher.Id = "UpdateTransferVoucher"
        Me.UpdateTransferVoucher.ImageName = "Action_Grant"
        Me.UpdateTransferVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateTransferVoucher.TargetObjectType = GetType(assetsTransferVoucherH)
        Me.UpdateTransferVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateTransferVoucher.ToolTip = Nothing
        Me.UpdateTransferVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateCustodyVoucher
        '
        Me.UpdateCustodyVoucher.Caption = "تحديث الحالة"
        Me.UpdateCustodyVoucher.Category = "View"
        Me.UpdateCustodyVoucher.ConfirmationMessage = Nothing
        Me.UpdateCustodyVoucher.Id = "UpdateCustodyVoucher"
        Me.UpdateCustodyVoucher.ImageName = "Action_Grant"
        Me.UpdateCustodyVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateCustodyVoucher.TargetObjectType = GetType(assetsCustodyVoucherH)
        Me.UpdateCustodyVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateCustodyVoucher.ToolTip = Nothing
        Me.UpdateCustodyVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateReturnsCustodyVoucher
        '
        Me.UpdateReturnsCustodyVoucher.Caption = "تحديث الحالة"
        Me.UpdateReturnsCustodyVoucher.Category = "View"
        Me.UpdateReturnsCustodyVoucher.ConfirmationMessage = Nothing
        Me.UpdateReturnsCustodyVoucher.Id = "UpdateReturnsCustodyVoucher"
        Me.UpdateReturnsCustodyVoucher.ImageName = "Action_Grant"
        Me.UpdateReturnsCustodyVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateReturnsCustodyVoucher.TargetObjectType = GetType(assetsReturnsCustodyVoucherH)
        Me.UpdateReturnsCustodyVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateReturnsCustodyVoucher.ToolTip = Nothing
        Me.UpdateReturnsCustodyVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'CalculatingDepreciation
        '
        Me.CalculatingDepreciation.Caption = "Calculating Depreciation"
        Me.CalculatingDepreciation.Category = "CalculatingDepreciation"
        Me.CalculatingDepreciation.ConfirmationMessage = Nothing
        Me.CalculatingDepreciation.Id = "CalculatingDepreciation"
        Me.CalculatingDepreciation.TargetObjectType = GetType(assetsDepreciationVoucherH)
        Me.CalculatingDepreciation.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.CalculatingDepreciation.ToolTip = Nothing
        Me.CalculatingDepreciation.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'UpdateDepreciationVoucher
        '
        Me.UpdateDepreciationVoucher.Caption = "تحديث الحالة"
        Me.UpdateDepreciationVoucher.Category = "View"
        Me.UpdateDepreciationVoucher.ConfirmationMessage = Nothing
        Me.UpdateDepreciationVoucher.Id = "UpdateDepreciationVoucher"
        Me.UpdateDepreciationVoucher.ImageName = "Action_Grant"
        Me.UpdateDepreciationVoucher.TargetObjectsCriteria = "SerialNo<0"
        Me.UpdateDepreciationVoucher.TargetObjectType = GetType(assetsDepreciationVoucherH)
        Me.UpdateDepreciationVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateDepreciationVoucher.ToolTip = Nothing
        Me.UpdateDepreciationVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    Friend WithEvents UpdateCapitalizationVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateSaleVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateExclusionVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateTransferVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateCustodyVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateReturnsCustodyVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CalculatingDepreciation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents UpdateDepreciationVoucher As DevExpress.ExpressApp.Actions.SimpleAction

End Class
