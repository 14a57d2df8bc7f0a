''' <summary>
''' Runs a database stored procedure that fills the current inventory voucher with items, after the
''' user agrees to save. The voucher is committed first, then the procedure is called through a
''' separate object space with the voucher's key and its store room's key, and the view is refreshed
''' to show the results.
''' </summary>
Public Class CreateInventoryVoucherItems
    Inherits DevExpress.ExpressApp.ViewController

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Private Sub GetAllItemD_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles GetAllItemD.Execute
        ' Answering No exits before anything is saved or the procedure runs.
        If DevExpress.XtraEditors.XtraMessageBox.Show("The Voucher should be saved before performing this process, do you want to save?", "Alert", System.Windows.Forms.MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.No Then Exit Sub
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        Try
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        Dim M As InventoryVoucherH = View.CurrentObject
        Using OS As DevExpress.ExpressApp.IObjectSpace = Application.CreateObjectSpace()
        Dim UOW As DevExpress.Xpo.Session = CType(OS, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        ' Arguments go in order: voucher Oid, then store room Oid. A voucher with no store room
        ' raises an exception here, which the Catch shows in a message box.
        UOW.ExecuteSproc("CreateInventoryVoucherItems", _
        New DevExpress.Data.Filtering.OperandValue(M.Oid), _
        New DevExpress.Data.Filtering.OperandValue(M.StoreRoom.Oid))
        End Using
        ' Reloads the view's objects so rows the procedure wrote become visible.
        ObjectSpace.Refresh()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Alert")
        End Try
    End Sub

End Class
