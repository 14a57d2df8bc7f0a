' Copies chosen obligation detail lines into the current asset capitalization voucher as new
' voucher detail lines. Running the action on a voucher view stores that view in a shared field,
' then opens a modal popup listing obligation lines for the configured mediator fixed-assets
' account that are not yet on the voucher. Lines are copied either by the popup's OK action
' handler or by double-clicking a row; the double-click wiring happens when this controller is
' active on the popup list view itself. Both paths add lines through the stored view's object
' space, so the action must run before either copy path.
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Utils
Public Class assetsObligationVoucherList
    Inherits DevExpress.ExpressApp.ViewController

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Shared so that the controller instance on the popup frame can reach the voucher view stored
    ''' by the instance on the voucher frame.
    ''' </summary>
    Private Shared eview As DevExpress.ExpressApp.View
    Private Shared aSen As Object
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Removed again in OnDeactivated so that reactivating the controller does not attach the
        ' handler a second time.
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub
    Private Sub ShowVouchers_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        Dim hdrv As assetsCapitalizationVoucherH = CType(View.CurrentObject, assetsCapitalizationVoucherH)
        For Each obj As Object In e.SelectedObjects
            Dim det As tblObligationsD = CType(obj, tblObligationsD)
            ' Created in the voucher view's object space rather than the popup's, so the new line
            ' is saved together with its header.
            Dim dtv As assetsCapitalizationVoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()
            dtv.assetsCapitalizationVoucherH = hdrv
            dtv.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType")
            dtv.VoucherNo = det.tblObligationsH.SerialNo
            dtv.DetailsVoucherNo = det.SerialNo
            dtv.VoucherDate = det.tblObligationsH.DocDate
            dtv.Amount = det.DrAmount
            dtv.EquivalentAmount = det.DrEQUAmount
            dtv.Quantity = 1
            dtv.Description = det.LineDescription
            ' Re-fetched into the voucher's object space because the currency was loaded through
            ' the popup's separate object space.
            dtv.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(det.tblObligationsH.tblCurrency)
            ' Records the source line so the criteria built in the action hide it the next time
            ' the picker opens.
            dtv.VoucherOid = det.Oid
            hdrv.assetsCapitalizationVoucherDs.Add(dtv)
            det.Save()
        Next
    End Sub
    Private Sub assetsObligationVoucherListAction_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles assetsObligationVoucherListAction.Execute
        ' A separate object space feeds the popup list, keeping its loaded obligation lines apart
        ' from the voucher's own space.
        Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        eview = Me.View
        Dim hdrv As assetsCapitalizationVoucherH = CType(View.CurrentObject, assetsCapitalizationVoucherH)
        Dim dv = objSpace.GetObjects(Of tblObligationsD)
        Dim cc As New CriteriaOperatorCollection
        For Each itm As assetsCapitalizationVoucherD In hdrv.assetsCapitalizationVoucherDs
            ' For example, a voucher whose lines carry source oids A and B yields the conditions
            ' oid<>A and oid<>B, joined by And further down.
            cc.Add(CriteriaOperator.Parse("oid<> ? ", itm.VoucherOid))
        Next
        Dim cs As New CollectionSource(objSpace, GetType(tblObligationsD))
        cs.BeginUpdateCriteria()
        ' If no settings record has SerialNo 1, reading the account from the search result throws.
        cs.Criteria.Add("tblAccount", New BinaryOperator("tblAccount", objSpace.FindObject(Of assetsSettings)(New BinaryOperator("SerialNo", 1)).AssetsMediatorFixedAssetsAccount))
        cs.Criteria.Add("SelectedAssets", New BinaryOperator("SelectedAssets", False))
        cs.Criteria.Add("oid", CriteriaOperator.And(cc))
        cs.EndUpdateCriteria()
        ' This view id must match the one tested in View_ControlsCreated so that double-click
        ' copying is wired on this popup.
        Dim obligationsListView As DevExpress.ExpressApp.ListView = Application.CreateListView("FundAccountingSys.Module.assetsObligationVoucherList", cs, False)
        Dim cntr As SimpleAction
        Dim showViewParameters As New ShowViewParameters(obligationsListView)
        showViewParameters.TargetWindow = TargetWindow.NewModalWindow
        showViewParameters.Context = TemplateContext.PopupWindow
        showViewParameters.Controllers.Add(Application.CreateController(Of DialogController))
        cntr = CType(showViewParameters.Controllers(0).Actions("DialogOK"), SimpleAction)
        AddHandler showViewParameters.Controllers.Item(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowVouchers_Execute
        Dim showViewSource As DevExpress.ExpressApp.ShowViewSource = New DevExpress.ExpressApp.ShowViewSource(Me.Frame, DirectCast(Nothing, SimpleAction))
        Application.ShowViewStrategy.ShowView(showViewParameters, showViewSource)
        objSpace.CommitChanges()
    End Sub

    ''' <summary>
    ''' ControlsCreated also fires for detail views, which have no ProcessSelectedItem event, so
    ''' only list views go on.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        If IsNothing(TryCast(Me.View, DevExpress.ExpressApp.ListView)) Then
            Exit Sub
        End If
        If Me.View.Id.Equals("FundAccountingSys.Module.assetsObligationVoucherList") Then
            AddHandler (TryCast(Me.View, DevExpress.ExpressApp.ListView)).ProcessSelectedItem, AddressOf DoublClick_Handler
        End If

    End Sub

    Private Sub DoublClick_Handler(ByVal sender As Object, ByVal e As EventArgs)
        Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim hdrv As assetsCapitalizationVoucherH = TryCast(eview.CurrentObject, assetsCapitalizationVoucherH)
        ' The sender is the popup list view, so its current object is the double-clicked
        ' obligation line.
        Dim det As tblObligationsD = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, tblObligationsD)
        ' Like ShowVouchers_Execute, this relies on eview having been set by the action before the
        ' popup opened.
        Dim dtv As assetsCapitalizationVoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()
        dtv.assetsCapitalizationVoucherH = hdrv
        dtv.VoucherType = CaptionHelper.GetLocalizedText("Texts", "ObligationsVoucherType")
        dtv.VoucherNo = det.tblObligationsH.SerialNo
        dtv.DetailsVoucherNo = det.SerialNo
        dtv.VoucherDate = det.tblObligationsH.DocDate
        dtv.Amount = det.DrAmount
        dtv.EquivalentAmount = det.DrEQUAmount
        dtv.Quantity = 1
        dtv.Description = det.LineDescription
        dtv.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(det.tblObligationsH.tblCurrency)
        dtv.VoucherOid = det.Oid
        hdrv.assetsCapitalizationVoucherDs.Add(dtv)
        det.Save()
        objSpace.Dispose()
    End Sub
End Class
