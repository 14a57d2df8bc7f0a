' Keeps a chosen row in a fixed set of Store views from opening a detail view. On activation the
' controller checks the view id against its list and, on a match, subscribes to the frame's
' ListViewProcessCurrentObjectController CustomProcessSelectedItem event. The handler marks each
' event handled. On deactivation the same handler is removed, so the subscription lasts only while
' this controller is active on the view.
Imports DevExpress.ExpressApp.SystemModule

Partial Class Store_ListViewWithOutDetail
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' InitializeComponent runs first so that components is set up before RegisterActions reads it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' The base activation runs before the view id test, so View and Frame are ready when the list
    ''' is checked.
    ''' </summary>
    Protected Overrides Overloads Sub OnActivated()
        MyBase.OnActivated()
        ' View ids must match exactly, so a renamed view no longer matches. Some ids here have no
        ' "Store." prefix and are matched as written.
        If (View.Id.Equals("Store.InventoryVoucherH_InventoryVoucherDs_ListView") Or _
            View.Id.Equals("Store.EquipmentsRequestH_EquipmentsRequestDs_ListView") Or _
            View.Id.Equals("EquipmentsRequestH_EquipmentsRequestDs_ListView_Employee") Or _
            View.Id.Equals("EquipmentsRequestH_EquipmentsRequestDs_ListView_Responsible") Or _
            View.Id.Equals("EquipmentsRequestH_EquipmentsRequestDs_ListView_StoreResponsible") Or _
            View.Id.Equals("EquipmentsRequestH_EquipmentsRequestDs_ListView_TopManager") Or _
            View.Id.Equals("EquipmentsRequestH_EquipmentsRequestDs_ListView_Admin") Or _
            View.Id.Equals("Store.ShippedVoucherH_ShippedVoucherDs_ListView") Or _
            View.Id.Equals("Store.PurchaseVoucherH_PurchaseVoucherDs_ListView") Or _
             View.Id.Equals("Store.PurchaseVoucherH_QuotationRequestHs_ListView") Or _
             View.Id.Equals("Store.PurchaseVoucherH_BidRequestHs_ListView") Or _
             View.Id.Equals("Store.ProcurementOrderH_ProcurementOrderDs_ListView") Or _
             View.Id.Equals("Store.EntryVoucherH_EntryVoucherDs_ListView") Or _
             View.Id.Equals("Store.PurchaseInvoiceH_PurchaseInvoiceDs_ListView") Or _
             View.Id.Equals("Store.QuotationRequestH_QuotationRequestDs_ListView") Or _
             View.Id.Equals("Store.BidRequestH_BidRequestDs_ListView") Or _
             View.Id.Equals("Store.Unit_ItemHs_ListView") Or _
             View.Id.Equals("Store.StoreRoom_ItemDs_ListView") Or _
             View.Id.Equals("Store.StoreRoom_InventoryVoucherHs_ListView") Or _
             View.Id.Equals("Store.ItemSet_ItemSubSets_ListView") Or _
             View.Id.Equals("Store.ItemSet_DetailView_WithItemSubSet") Or _
             View.Id.Equals("Store.ItemSet_ItemHs_ListView") Or _
             View.Id.Equals("Store.ItemSubSet_ItemHs_ListView") Or _
             View.Id.Equals("Store.ItemH_ItemDs_ListView") Or _
             View.Id.Equals("Store.ReturnItemsVoucherH_ReturnItemsVoucherDs_ListView") Or _
             View.Id.Equals("Store.DirectEntryVoucherH_DirectEntryVoucherDs_ListView")) Then

            ' The controller may not be in this frame, so it is checked before subscribing.
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()

            If Not processCurrentObjectController Is Nothing Then
                ' The subscription is added only for matching view ids; in every other view,
                ' selection keeps its default behaviour.
                AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem

            End If
        End If
    End Sub
    ''' <summary>
    ''' The handler is removed whether or not the view matched. Removing a handler that was never
    ''' added does nothing, so views outside the list pass through here unchanged.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()
        If Not processCurrentObjectController Is Nothing Then
            ' Without this removal the handler would stay on the frame's controller, and the next
            ' view in that frame would have its selections suppressed too.
            RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
        End If
        ' The base deactivation runs last, after the handler is gone, reversing the order used in
        ' OnActivated.
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Marking the event handled stops the default processing, so choosing a row in these lists
    ''' opens no detail view.
    ''' </summary>
    Private Sub processCurrentObjectController_CustomProcessSelectedItem(ByVal sender As Object, ByVal e As CustomProcessListViewSelectedItemEventArgs)
        ' Handle the selected object here.
        e.Handled = True
    End Sub

End Class
