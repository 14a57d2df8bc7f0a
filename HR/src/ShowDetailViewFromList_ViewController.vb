' In four list views named by Id, a double-click or Enter on a row opens no detail view. The
' controller hooks ListViewProcessCurrentObjectController.CustomProcessSelectedItem on activation
' and marks every item as handled. It unhooks on deactivation.
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.SystemModule

Partial Public Class ShowDetailViewFromList_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        'Views in which opening the detail view is deactivated
        If View.Id.Equals("HrEmployee_ForTempTableWork_ListView") Or View.Id.Equals("PromotionEmployee_Listview") Or View.Id.Equals("HrEmployee_ListView_ForPrinting") Or View.Id.Equals("HR.TempCreateEmployeePlan_TempPlans_ListView") Then
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()
            If processCurrentObjectController IsNot Nothing Then
                AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
            End If
        End If
    End Sub

    Private Sub processCurrentObjectController_CustomProcessSelectedItem(ByVal sender As Object, ByVal e As CustomProcessListViewSelectedItemEventArgs)
        ' Handled = True stops the default processing, so the selected row opens nothing.
        e.Handled = True
    End Sub


    Protected Overrides Sub OnDeactivated()

        Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()
        ' Runs for every view, including those where no handler was attached, and removing a
        ' handler that was never added has no effect.
        RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem

        MyBase.OnDeactivated()
    End Sub
End Class
