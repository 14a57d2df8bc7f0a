' Validates a bill-creation record of type RMIS_CREATE_BILLS taken from the current view and, when
' it passes, hands it to a database stored procedure that generates the invoices. All three
' handlers run the same checks in the same order: a revenue must be set, TotalAmount must be above
' zero and a currency must be set. A failed check shows a message box, sets SAVE_VAL to False on
' the record and refreshes the object space. A record that passes is sent to the members or
' students procedure according to the current view's Id, and a confirmation message follows.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Xpo
Imports DevExpress.Persistent
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports RMISSystem.Module.RMISModule

Partial Public Class ObjectSaved_ViewController
    Inherits ViewController


    ''' <summary>
    ''' Handles both the members and the students creation views, choosing the procedure from
    ''' View.Id. The checks form an ElseIf chain, so only the first failure is reported: a record
    ''' with no revenue and a TotalAmount of 0 shows only the revenue message.
    ''' </summary>
    Private Sub StudentInvoicesCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim invoice As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        If IsNothing(invoice.REVENUE) Then
            XtraMessageBox.Show("حقل الإيراد يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf invoice.TotalAmount <= 0 Then
            XtraMessageBox.Show("حقل المبلغ الإجمالي يجب أن يكون أكبر من صفر")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf IsNothing(invoice.Currency) Then
            XtraMessageBox.Show("حقل العملة يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        Else
            ' View Ids are compared exactly and case-sensitively with String.Equals, and a view
            ' with any other Id runs neither procedure.
            If Me.View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Then
                ' Arguments go by position: revenue Oid, TotalAmount, currency Oid, the creating
                ' user's Oid, Remark and the bill record's own Oid, so their order must match the
                ' procedure's parameter list. CRUser is dereferenced without a prior check, so it
                ' must already be set.
                Dim s As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISHospitalCreateMembersInvoices", New OperandValue(invoice.REVENUE.Oid), New OperandValue(invoice.TotalAmount), New OperandValue(invoice.Currency.Oid), New OperandValue(invoice.CRUser.Oid), New OperandValue(invoice.Remark), New OperandValue(invoice.Oid))
            ElseIf Me.View.Id.Equals("HospitalStudentsInvoiceCreation_DetailView") Then
                Dim s As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISHospitalCreateStudentsInvoices", New OperandValue(invoice.REVENUE.Oid), New OperandValue(invoice.TotalAmount), New OperandValue(invoice.Currency.Oid), New OperandValue(invoice.CRUser.Oid), New OperandValue(invoice.Remark), New OperandValue(invoice.Oid))
            End If
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
        End If
    End Sub


    ''' <summary>
    ''' Runs the same checks as StudentInvoicesCreated, but only the members creation view leads to
    ''' a procedure call.
    ''' </summary>
    Private Sub MembersInvoiceCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim invoice As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        If IsNothing(invoice.REVENUE) Then
            XtraMessageBox.Show("حقل الإيراد يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf invoice.TotalAmount <= 0 Then
            XtraMessageBox.Show("حقل المبلغ الإجمالي يجب أن يكون أكبر من صفر")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf IsNothing(invoice.Currency) Then
            XtraMessageBox.Show("حقل العملة يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        Else
            If Me.View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Then
                Dim s As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISHospitalCreateMembersInvoices", New OperandValue(invoice.REVENUE.Oid), New OperandValue(invoice.TotalAmount), New OperandValue(invoice.Currency.Oid), New OperandValue(invoice.CRUser.Oid), New OperandValue(invoice.Remark), New OperandValue(invoice.Oid))
            End If
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
        End If
    End Sub


    ''' <summary>
    ''' Has the same body as StudentInvoicesCreated: the checks run first, then View.Id picks the
    ''' members or students procedure.
    ''' </summary>
    Private Sub MembersStudentsInvoiceCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim invoice As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        If IsNothing(invoice.REVENUE) Then
            XtraMessageBox.Show("حقل الإيراد يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf invoice.TotalAmount <= 0 Then
            XtraMessageBox.Show("حقل المبلغ الإجمالي يجب أن يكون أكبر من صفر")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        ElseIf IsNothing(invoice.Currency) Then
            XtraMessageBox.Show("حقل العملة يجب أن لا يكون فارغاً")
            invoice.SAVE_VAL = False
            Me.ObjectSpace.Refresh()
        Else
            If Me.View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Then
                Dim s As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISHospitalCreateMembersInvoices", New OperandValue(invoice.REVENUE.Oid), New OperandValue(invoice.TotalAmount), New OperandValue(invoice.Currency.Oid), New OperandValue(invoice.CRUser.Oid), New OperandValue(invoice.Remark), New OperandValue(invoice.Oid))
            ElseIf Me.View.Id.Equals("HospitalStudentsInvoiceCreation_DetailView") Then
                Dim s As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, XPObjectSpace)).Session.ExecuteSproc("RMISHospitalCreateStudentsInvoices", New OperandValue(invoice.REVENUE.Oid), New OperandValue(invoice.TotalAmount), New OperandValue(invoice.Currency.Oid), New OperandValue(invoice.CRUser.Oid), New OperandValue(invoice.Remark), New OperandValue(invoice.Oid))
            End If
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
        End If
    End Sub

End Class
