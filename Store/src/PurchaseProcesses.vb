' A view controller that lets a purchase voucher's observer employee generate bid or quotation
' requests from the voucher's detail view. On activation it enables the two actions only when the
' current user is that observer, and disables them otherwise. Each action saves pending edits and
' reloads the voucher. If its request count is positive, it runs the "CreateBidsAndQuotation"
' stored procedure in a separate object space, passing the voucher's Oid, that count and the
' voucher type. It then refreshes the view so the new rows appear; any failure is shown in a
' message box.
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports HR
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Utils

Partial Public Class PurchaseProcesses
    Inherits ViewController

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Register controller actions.
        RegisterActions(components)
    End Sub
    Protected Overrides Overloads Sub OnActivated()
        MyBase.OnActivated()
        Me.CheckPermissionForActions()
    End Sub
    Private Sub CheckPermissionForActions()
        ' The permission check runs only for this view id; on other views the actions keep
        ' whatever enabled state they already had.
        If View.Id = "Store.PurchaseVoucherH_DetailView" Then
            Dim CurrPurchaseVoucher As PurchaseVoucherH = View.CurrentObject
            ' A voucher with no observer employee disables both actions.
            If Not IsNothing(CurrPurchaseVoucher.ObserverEmployee) Then
                If CurrPurchaseVoucher.ObserverEmployee.Oid = SecuritySystem.CurrentUserId Then

                    ' The "Status" key is one entry in the action's Enabled list, and the action
                    ' is enabled only while every entry is true.
                    BidRequests.Enabled.SetItemValue("Status", True)
                    QuatationRequests.Enabled.SetItemValue("Status", True)

                Else
                    BidRequests.Enabled.SetItemValue("Status", False)
                    QuatationRequests.Enabled.SetItemValue("Status", False)
                End If
            Else
                BidRequests.Enabled.SetItemValue("Status", False)
                QuatationRequests.Enabled.SetItemValue("Status", False)
            End If
        End If

    End Sub
    Private Sub QuatationRequests_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles QuatationRequests.Execute
        Try
        ' Saving first lets the stored procedure read the voucher's current values from the
        ' database.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        Dim purchase_Voucher As PurchaseVoucherH = View.CurrentObject
        ' A zero or negative count skips the procedure and shows a localized hint instead.
        If purchase_Voucher.QuatationRequestNumber > 0 Then
            Using NewScope As IObjectSpace = Application.CreateObjectSpace
            Dim session As Session = CType(NewScope, XPObjectSpace).Session
            session.ExecuteSproc("CreateBidsAndQuotation", New OperandValue(purchase_Voucher.Oid), New OperandValue(purchase_Voucher.QuatationRequestNumber), New OperandValue(purchase_Voucher.PurchaseVoucherType))
            End Using
            ' Refreshing reloads the data that the procedure wrote through the other session.
            ObjectSpace.Refresh()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "QuotationRequistMessage"))
        End If
        Catch ex As Exception
            ' Any exception, including a failed commit, is shown as an alert and is not rethrown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Alert")
        End Try
    End Sub
    Private Sub BidRequests_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BidRequests.Execute
        Try
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        Dim purchase_Voucher As PurchaseVoucherH = View.CurrentObject
        ' This uses the same procedure as the quotation action, but passes the bids count.
        If purchase_Voucher.BidsRequestNumber > 0 Then
            Using NewScope As IObjectSpace = Application.CreateObjectSpace
            Dim session As Session = CType(NewScope, XPObjectSpace).Session
            session.ExecuteSproc("CreateBidsAndQuotation", New OperandValue(purchase_Voucher.Oid), New OperandValue(purchase_Voucher.BidsRequestNumber), New OperandValue(purchase_Voucher.PurchaseVoucherType))
            End Using
            ObjectSpace.Refresh()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "BidRequistMessage"))
        End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Alert")
        End Try
    End Sub

End Class
