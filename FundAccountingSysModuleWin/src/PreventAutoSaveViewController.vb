' For a fixed set of view ids, skips the save-confirmation prompt when the view is activated and
' turns on list view auto-commit when the current object is about to change. IsBatchUpdateEnabled
' holds the id set that both steps rely on; other views keep the base detail-view behavior.
Imports DevExpress.ExpressApp.Win.SystemModule
Imports System.Reflection

Imports DevExpress.ExpressApp
Imports System.ComponentModel

Public Class PreventAutoSaveViewController
    Inherits WinDetailViewController

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        MyBase.SuppressConfirmation = IsBatchUpdateEnabled()
    End Sub

    Protected Overrides Sub OnViewQueryCanChangeCurrentObject(ByVal e As System.ComponentModel.CancelEventArgs)
        If IsBatchUpdateEnabled() Then
            ' Set before the base call so that the base handling of this same object change
            ' already uses auto-commit. Nothing here sets it back to False.
            MyBase.AutoCommitListView = True
        End If
        MyBase.OnViewQueryCanChangeCurrentObject(e)
    End Sub
    Private Function IsBatchUpdateEnabled() As Boolean
        ' Exact, case-sensitive id matches; Or evaluates every comparison rather than stopping at
        ' the first match.
        Return View.Id.Equals("HrEmployee_ForTempTableWork_ListView") Or View.Id.Equals("PromotionEmployee_Listview") Or _
               View.Id.Equals("HR.TempCreateEmployeePlan_TempPlans_ListView") Or View.Id.Equals("HrEmployee_ListView_ForBonus") Or _
               View.Id.Equals("HR.TestObjectForBonus_DetailView") Or View.Id.Equals("HR.TimesEmployeeTableView_DetailView") Or _
               View.Id.Equals("HR.EditEmployeeTimesWork_DetailView") Or View.Id.Equals("HR.Voucher_VoucherDetails_ListView")
    End Function
End Class
