' Lets a user pick loading voucher detail lines and copy them as detail lines of the
' capitalization voucher header in the current view. The action lists filtered tblLoadingVoucherD
' rows in a modal OK/Cancel popup. OK copies each selected row, and double-clicking a row copies
' that row alone. Both copy paths write into the header view's object space, which is kept in the
' shared eview field. The action must therefore run before either path. Each copy stores the
' source Oid, which excludes that row the next time the list is built.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports Store

Public Class assetsLoadingVoucherList
    Inherits DevExpress.ExpressApp.ViewController

    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer

    ' Required by the Component Designer
    Friend WithEvents assetsLoadingVoucherListAction As DevExpress.ExpressApp.Actions.SimpleAction

    ''' <summary>
    ''' Shared so the controller instance on the popup list view can reach the header view set by
    ''' the action; it holds the last value until the action runs again.
    ''' </summary>
    Private Shared eview As DevExpress.ExpressApp.View
    Private Shared aSen As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    '''<remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.assetsLoadingVoucherListAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'assetsLoadingVoucherListAction
        '
        Me.assetsLoadingVoucherListAction.Caption = "Select Loading Voucher"
        Me.assetsLoadingVoucherListAction.Category = "LVoucherList"
        Me.assetsLoadingVoucherListAction.ConfirmationMessage = Nothing
        Me.assetsLoadingVoucherListAction.Id = "assetsLoadingVoucherListAction"
        Me.assetsLoadingVoucherListAction.TargetObjectType = GetType(assetsCapitalizationVoucherH)
        Me.assetsLoadingVoucherListAction.ToolTip = Nothing

    End Sub

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Subscribes on every view this controller attaches to; View_ControlsCreated filters for the
    ''' popup list, and OnDeactivated removes the same delegate.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Perform various tasks depending on the target View.
        AddHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Handler for the popup's OK button: every selected row becomes one detail created in eview's
    ''' object space. Unlike the journal path, quantity, unit price and shipping data are copied
    ''' from the loading voucher.
    ''' </summary>
    Private Sub ShowVouchers_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs)
        Dim currentVoucher As assetsCapitalizationVoucherH
        currentVoucher = CType(View.CurrentObject, assetsCapitalizationVoucherH)
        Dim VoucherD As assetsCapitalizationVoucherD

        For Each obj As tblLoadingVoucherD In e.SelectedObjects
            VoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()
            VoucherD.assetsCapitalizationVoucherH = currentVoucher
            VoucherD.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType")
            VoucherD.VoucherNo = obj.tblLoadingVoucherH.SerialNo
            VoucherD.DetailsVoucherNo = obj.SerialNo
            VoucherD.VoucherDate = obj.tblLoadingVoucherH.CreatingDate
            VoucherD.Amount = obj.Amount
            ' EquivalentAmount is Amount times the row's CurrencyRate, e.g. 150 at rate 2 gives
            ' 300.
            VoucherD.EquivalentAmount = obj.Amount * obj.CurrencyRate
            VoucherD.Quantity = obj.Quantity
            ' The unit price comes from the row's Item rather than from the row itself.
            VoucherD.UnitPrice = obj.Item.UnitPrice
            ' CLng turns the header's GoodsDeliveryNo into a Long; a value CLng cannot convert
            ' raises an exception and stops the loop partway.
            VoucherD.ShippedVoucher = CLng(obj.tblLoadingVoucherH.GoodsDeliveryNo)
            VoucherD.ShippedVoucherDate = obj.tblLoadingVoucherH.GoodsDeliveryDate
            VoucherD.Description = obj.LineDescription
            ' GetObject re-fetches the currency inside eview's object space, since the source
            ' row's currency lives in another space.
            VoucherD.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(obj.tblCurrency)
            ' The "oid <>" terms built by the action read this Oid, so the row is not offered
            ' again.
            VoucherD.VoucherOid = obj.Oid
            currentVoucher.assetsCapitalizationVoucherDs.Add(VoucherD)

            obj.Save()
        Next
    End Sub

    ''' <summary>
    ''' The header must be the view's current object; the view goes into eview for the two copy
    ''' handlers.
    ''' </summary>
    Private Sub assetsLoadingVoucherListAction_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles assetsLoadingVoucherListAction.Execute
        Dim currentSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        eview = Me.View
        Dim currentVoucher As assetsCapitalizationVoucherH
        currentVoucher = CType(View.CurrentObject, assetsCapitalizationVoucherH)

        Dim assetsVDetail As assetsCapitalizationVoucherD

        Dim criterialist As New CriteriaOperatorCollection
        ' One exclusion term per existing detail, e.g. details from source Oids 12 and 30 give oid
        ' <> 12 And oid <> 30.
        For Each assetsVDetail In currentVoucher.assetsCapitalizationVoucherDs
            criterialist.Add(CriteriaOperator.Parse("oid<> ? ", assetsVDetail.VoucherOid))
        Next

        Dim cs As New CollectionSource(currentSpace, GetType(tblLoadingVoucherD))
        ' Terms added between BeginUpdateCriteria and EndUpdateCriteria are applied together
        ' rather than after each Add.
        cs.BeginUpdateCriteria()
        ' Requires an assetsSettings record with SerialNo 1; rows must be on its
        ' AssetsMediatorFixedAssetsAccount and not marked SelectedAssets, with no transactionType
        ' filter here.
        cs.Criteria.Add("tblAccount", New BinaryOperator("tblAccount", currentSpace.FindObject(Of assetsSettings)(New BinaryOperator("SerialNo", 1)).AssetsMediatorFixedAssetsAccount))
        cs.Criteria.Add("SelectedAssets", New BinaryOperator("SelectedAssets", False))
        cs.Criteria.Add("oid", CriteriaOperator.And(criterialist))
        cs.EndUpdateCriteria()
        Dim assetslistview As DevExpress.ExpressApp.ListView = Nothing


        ' This id must match the one View_ControlsCreated compares, or double-click copying is
        ' never attached.
        assetslistview = Application.CreateListView("assetsLoadingVoucherList", cs, False)
        Dim svp As New ShowViewParameters(assetslistview)
        svp.TargetWindow = TargetWindow.NewModalWindow
        svp.Context = TemplateContext.PopupWindow
        ' The DialogController supplies the DialogOK action that ShowVouchers_Execute is attached
        ' to below.
        svp.Controllers.Add(Application.CreateController(Of DialogController)())
        Dim action1 As DevExpress.ExpressApp.Actions.SimpleAction = CType(svp.Controllers(0).Actions("DialogOK"), DevExpress.ExpressApp.Actions.SimpleAction)

        AddHandler svp.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowVouchers_Execute
        Dim showViewSource As New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(svp, showViewSource)

        currentSpace.CommitChanges()
        currentSpace.Dispose()
    End Sub

    ''' <summary>
    ''' Hooks double-click only when this controller sits on the popup list view the action opens.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        If Not IsNothing(TryCast(View, DevExpress.ExpressApp.ListView)) Then
            If View.Id.Equals("assetsLoadingVoucherList") Then
                AddHandler TryCast(View, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf DoublClick_Handler
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the one row opened in the popup into the header held in eview, using the same field
    ''' mapping as ShowVouchers_Execute.
    ''' </summary>
    Private Sub DoublClick_Handler(ByVal sender As Object, ByVal e As EventArgs)
        Dim currentSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim currentVoucher As assetsCapitalizationVoucherH = TryCast(eview.CurrentObject, assetsCapitalizationVoucherH)
        Dim VoucherD As assetsCapitalizationVoucherD

        ' The sender is the popup list view, so its current object is the row that was opened.
        Dim obj As tblLoadingVoucherD = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, tblLoadingVoucherD)


        VoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()

        VoucherD.assetsCapitalizationVoucherH = currentVoucher
        VoucherD.VoucherType = CaptionHelper.GetLocalizedText("Texts", "LoadingVoucherType")
        VoucherD.VoucherNo = obj.tblLoadingVoucherH.SerialNo
        VoucherD.DetailsVoucherNo = obj.SerialNo
        VoucherD.VoucherDate = obj.tblLoadingVoucherH.CreatingDate
        VoucherD.Amount = obj.Amount
        VoucherD.EquivalentAmount = obj.Amount * obj.CurrencyRate
        VoucherD.Quantity = obj.Quantity
        VoucherD.UnitPrice = obj.Item.UnitPrice
        VoucherD.ShippedVoucher = CLng(obj.tblLoadingVoucherH.GoodsDeliveryNo)
        VoucherD.ShippedVoucherDate = obj.tblLoadingVoucherH.GoodsDeliveryDate
        VoucherD.Description = obj.LineDescription
        VoucherD.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(obj.tblCurrency)
        VoucherD.VoucherOid = obj.Oid
        currentVoucher.assetsCapitalizationVoucherDs.Add(VoucherD)

        obj.Save()
        currentSpace.Dispose()
    End Sub
End Class
