''' <summary>
''' Instead of removing a record, each action handler changes the status reference of the record in
''' the current view and saves it. Each handler first commits pending edits in the view's object
''' space. It then finds the target status by SerialNo (3 for purchase invoices, 4 for direct entry
''' vouchers) in that same object space, so the assigned object belongs to the space that commits
''' it. A second object space is created, loads status lists and is disposed at the end. The view is
''' kept in a shared field, so every instance sees the last view that ran an action.
''' </summary>
Public Class ActionsController

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub
    Private Shared eview As DevExpress.ExpressApp.View
    Private Sub DeletePurcahseInvoice_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DeletePurchaseInvoice.Execute
        eview = Me.View
        eview.ObjectSpace.CommitChanges()
        Dim os As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim vcur As PurchaseInvoiceH = eview.CurrentObject
        os.GetObjects(Of DirectEntryVoucherStatus)()
        os.GetObjects(Of PurchaseInvoiceStatus)()
        vcur.PurchaseInvoiceStatus = eview.ObjectSpace.FindObject(Of PurchaseInvoiceStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 3"))
        eview.ObjectSpace.CommitChanges()
        os.Dispose()
    End Sub

    Private Sub DeleteDirectVoucher_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DeleteDirectVoucher.Execute
        eview = Me.View
        eview.ObjectSpace.CommitChanges()
        Dim os As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim vcur As DirectEntryVoucherH = eview.CurrentObject
        os.GetObjects(Of DirectEntryVoucherStatus)()
        vcur.DirectEntryVoucherStatus = eview.ObjectSpace.FindObject(Of DirectEntryVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 4"))
        eview.ObjectSpace.CommitChanges()
        os.Dispose()
    End Sub
End Class
