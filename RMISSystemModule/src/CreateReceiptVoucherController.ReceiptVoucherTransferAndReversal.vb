' Runs three toolbar actions on receipt vouchers. Two of them post untransferred vouchers by
' calling database stored procedures, and the third cancels a single voucher. Each action works on
' the database directly, through raw SQL and stored procedures on the XPO session, not through
' persistent objects. It then calls ObjectSpace.Refresh so the view reloads rows changed outside
' the object space. Every action reads the current record or the current user from the session,
' and shows a message box for both the early exits and the success case.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports Microsoft.Win32
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.Data
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Linq

Partial Public Class CreateReceiptVoucherController
    Inherits ViewController

    ''' <summary>
    ''' Picks the stored procedure and the VoucherType from the active list view's Id. A view whose
    ''' Id matches none of the five branches does nothing. Each branch counts first, so the
    ''' procedure only runs when at least one matching row exists.
    ''' </summary>
    Private Sub TransferReceiptVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles TransferReceiptVoucher.Execute
        If View.Id.Equals("PrePaiedReceiptVoucher_ListView") Then
            ' Counts the current user's Receipt Voucher rows that have tranferStatus 1 and
            ' VoucherType 1 or 2. The VoucherType in this count matches the value passed to the
            ' procedure below, so the check and the transfer cover the same rows.
            Dim HOrderCount As Integer = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString() & "' and (VoucherType = 1 Or VoucherType = 2)").ResultSet(0).Rows(0).Values(0), Integer)
            ' A zero count shows a message that starts with the user's name and leaves without
            ' calling the procedure.
            If HOrderCount = 0 Then
                XtraMessageBox.Show(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() + " لا يوجد سندات دفع مسبق غير مرحلة للمستخدم ")
                Exit Sub

            End If
            ' The arguments are the current user's Oid, a description text and the voucher type,
            ' in the order the procedure expects them. The returned SelectedData is not read
            ' afterwards.
            Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferPrePayedReceiptVouchers", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue("سندات قبض نظام الدفع المسبق"), New OperandValue(1))
            ' The procedure changes rows outside the object space, so the view would keep showing
            ' stale statuses without this reload.
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")

        ElseIf View.Id.Equals("RMISReceiptVoucherH_ListView") Then
            Dim HOrderCount As Integer = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString() & "' and (VoucherType = 0)").ResultSet(0).Rows(0).Values(0), Integer)
            If HOrderCount = 0 Then
                XtraMessageBox.Show(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() + " لا يوجد سندات  قبض غير مرحلة للمستخدم  ")
                Exit Sub

            End If
            Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferNoramlReceiptVouchers", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(0))
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")

        ElseIf View.Id.Equals("HospitalOutPatientReceiptVoucher_ListView") Then
            Dim HOrderCount As Integer = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString() & "' and (VoucherType = 5)").ResultSet(0).Rows(0).Values(0), Integer)
            If HOrderCount = 0 Then
                XtraMessageBox.Show(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() + " لا يوجد سندات  قبض عيادات خارجية غير مرحلة للمستخدم   ")
                Exit Sub

            End If
            Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalReceiptVouchers", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(5))
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")

        ElseIf View.Id.Equals("RMISStudentsReceiptVoucher_ListView") Then
            Dim HOrderCount As Integer = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString() & "' and (VoucherType = 7)").ResultSet(0).Rows(0).Values(0), Integer)
            If HOrderCount = 0 Then
                XtraMessageBox.Show(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() + " لا يوجد سندات  قبض غير مرحلة للمستخدم  ")
                Exit Sub

            End If
            ' Unlike the first three branches, this call passes a fourth argument: the current
            ' user's Oid a second time. The first argument is the voucher owner, and here that is
            ' the same user.
            Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalReceiptVouchers", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(7), New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")

        ElseIf View.Id.Equals("RMISMembersReceiptVoucher_ListView") Then
            Dim HOrderCount As Integer = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString() & "' and (VoucherType = 6)").ResultSet(0).Rows(0).Values(0), Integer)
            If HOrderCount = 0 Then
                XtraMessageBox.Show(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() + " لا يوجد سندات  قبض غير مرحلة للمستخدم  ")
                Exit Sub

            End If
            Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalReceiptVouchers", New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(6), New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")

        End If

    End Sub
    ''' <summary>
    ''' Posts outpatient vouchers (VoucherType 5) that belong to the user linked to the current fund
    ''' transaction's SubAccount. The logged-in user only appears as the fourth procedure argument.
    ''' </summary>
    Private Sub TransferHospitalRV_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles TransferHospitalRV.Execute
        Dim curRecord As RMISFundTransaction = TryCast(View.CurrentObject, RMISFundTransaction)
        Dim HOrderCount As Integer
        ' Nothing can be counted or posted without a selected fund account, because every query
        ' below reads SubAccount.UserName.
        If (IsNothing(curRecord.SubAccount)) Then
            XtraMessageBox.Show("يجب إختيار الصندوق ")
            Exit Sub

        End If
        ' Filters on CRUser equal to the fund account's user, not the logged-in user. So a
        ' cashier's vouchers can be posted by someone else.
        HOrderCount = CType((CType(ObjectSpace, XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where DocumentName = 'Receipt Voucher' and tranferStatus = 1 and CRUser ='" & curRecord.SubAccount.UserName.Oid.ToString() & "' and (VoucherType = 5)").ResultSet(0).Rows(0).Values(0), Integer)
        If HOrderCount = 0 Then
            XtraMessageBox.Show(curRecord.SubAccount.UserName.UserName.ToString() + " لا يوجد سندات  قبض عيادات خارجية غير مرحلة للمستخدم   ")
            Exit Sub

        End If

        ' Stamps each linked customer voucher row with this transaction's SerialNo before the
        ' procedure runs. The procedure therefore sees which rows belong to this fund transaction.
        For Each Obj In curRecord.CustomerVouchers
            CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set FundTransaction = '" & curRecord.SerialNo.ToString() & "' where Oid ='" & Obj.Oid.ToString() & "'")

        Next
        ' The fourth argument records the logged-in user as the one who performed the transfer.
        ' The first argument names the voucher owner.
        Dim ReceiptVoucher As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalReceiptVouchers", New OperandValue(curRecord.SubAccount.UserName.Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(5), New OperandValue(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
        ' Both amounts are zeroed once posting is done and saved in the commit below.
        curRecord.RIAmount = 0
        curRecord.RVAmount1 = 0
        ' The commit has to come before Refresh; a refresh of the object space would otherwise
        ' drop the zeroed amounts.
        ObjectSpace.CommitChanges()
        ' Setting the "Reason" item to False keeps both transfer actions disabled until other code
        ' sets that same key back to True.
        TransferHospitalRevenueInvoices.Enabled.SetItemValue("Reason", False)
        TransferHospitalRV.Enabled.SetItemValue("Reason", False)
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تمت عملية ترحيل سندات القبض بنجاح")


    End Sub
    ''' <summary>
    ''' Cancels the current receipt voucher only while its status SerialNo is 0. Statuses 1 and 2
    ''' each get a refusal message. Any other status falls through all the branches with no effect.
    ''' </summary>
    Private Sub ReverseReceiptVoucher_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles ReverseReceiptVoucher.Execute
        Dim curRecord As RMISReceiptVoucherH = TryCast(View.CurrentObject, RMISReceiptVoucherH)
        If curRecord.tblConfRMISReceiptVoucherStatus.SerialNo = 0 Then
            ' Moves the header to the status row whose SerialNo is 3, by a subquery. The status
            ' Oid does not have to be known here.
            CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 3) where Oid ='" & curRecord.Oid.ToString() & "'")
            ' Marks the voucher's own Receipt Voucher rows with TranferStatus 4. The rows are
            ' matched on the note number and the customer, so vouchers of other customers with the
            ' same number stay untouched.
            CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISDBDetail set TranferStatus = 4 where NoteNo ='" & curRecord.SerialNo.ToString() & "' and DocumentName = 'Receipt Voucher' and customerNo ='" & curRecord.Customer.SerialNo.ToString & "'")
            For Each Obj In curRecord.RMISDBDetails
                ' Reads the amount this voucher paid against one detail line. That is the row
                ' whose NoteOid points at the line. Rows(0) assumes such a row exists, and ISNULL
                ' turns a null amount into 0.
                Dim PayedAmount As Decimal = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(TotalAmount,0) from RMISDBDetail where DocumentName = 'Receipt Voucher' and NoteNo = '" & curRecord.SerialNo.ToString() & "' and NoteOid ='" & Obj.Oid.ToString() & "' and customerNo ='" & curRecord.Customer.SerialNo.ToString & "'").ResultSet(0).Rows(0).Values(0), Decimal)
                ' Takes this voucher's payment back off the line's running total. Example:
                ' PrevPayment 500 and PayedAmount 200 give NewPayed 300.
                Dim NewPayed As Decimal = Obj.PrevPayment - PayedAmount
                ' A line with nothing left paid gets InvoiceStatus 1, and a line still partly paid
                ' gets 2. For example, PrevPayment 200 minus 200 gives 0, so status 1; the 300
                ' from the example above gives status 2.
                If NewPayed = 0 Then
                    CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set PrevPayment = '" & NewPayed.ToString() & "' ,  InvoiceStatus = 1 where Oid = '" & Obj.Oid.ToString() & "'")

                Else
                    CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set PrevPayment = '" & NewPayed.ToString() & "' ,  InvoiceStatus = 2 where Oid = '" & Obj.Oid.ToString() & "'")

                End If
            Next
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تم إلغاء سند القبض بنجاح")

        ElseIf curRecord.tblConfRMISReceiptVoucherStatus.SerialNo = 1 Then
            XtraMessageBox.Show("لا يمكن إلغاء سند القبض المرحل")
            Exit Sub

        ElseIf curRecord.tblConfRMISReceiptVoucherStatus.SerialNo = 2 Then
            XtraMessageBox.Show("لا يمكن إلغاء سند ملغي")
            Exit Sub

        End If

    End Sub

End Class
