' Runs a database stored procedure once for each detail line of a revenue invoice header shown in
' one of three invoice-creation detail views, passing header and line values. After the calls it
' refreshes the object space so the view shows data the procedure changed.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security

Partial Public Class ObjectSaved_ViewController
    Inherits DevExpress.ExpressApp.ViewController

#Region "Hospital Revenue Invoice"

    ''' <summary>
    ''' Dispatches on View.Id; the three branches run identical code and differ only in the view
    ''' they accept.
    ''' </summary>
    Private Sub HospitalRevenueInvoiceSaved(ByVal sender As Object, ByVal e As EventArgs)
        If View.Id.Equals("HospitalCreateInvoice_DetailView") Then
            ' This requires the current object to be a tblRMISRevenueInvoiceH, since TryCast
            ' yields Nothing otherwise and the loop would then throw.
            Dim o As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, tblRMISRevenueInvoiceH)

            ' One procedure call per detail line: three lines give three calls, and zero lines
            ' give none, with Refresh still running.
            For Each item As tblRMISRevenueInvoiceD In o.tblRMISRevenueInvoiceDs
                ' The nine operands are positional, so their order must match the procedure's
                ' parameters. The related objects RevenueName, Currency, CRUser and
                ' tblRMISCustomer must be set, or reading Oid throws.
                Dim costResults = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISHospitalCreateInvoice", New OperandValue() {New OperandValue(item.RevenueName.Oid), New OperandValue(item.RevenueTotalAmount), New OperandValue(item.Currency.Oid), New OperandValue(o.CRUser.Oid), New OperandValue(o.tblRMISCustomer.Oid), New OperandValue(o.SerialNo), New OperandValue(o.Oid), New OperandValue(o.Remarks), New OperandValue(item.Oid)})

            Next

            ' Reloads objects from the database after all calls.
            ObjectSpace.Refresh()

        ElseIf View.Id.Equals("HospitalStudentsCreateInvoice_DetailView") Then
            Dim o As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, tblRMISRevenueInvoiceH)

            For Each item As tblRMISRevenueInvoiceD In o.tblRMISRevenueInvoiceDs
                ' Same per-line calls as the first branch, for the students view.
                Dim costResults = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISHospitalCreateInvoice", New OperandValue() {New OperandValue(item.RevenueName.Oid), New OperandValue(item.RevenueTotalAmount), New OperandValue(item.Currency.Oid), New OperandValue(o.CRUser.Oid), New OperandValue(o.tblRMISCustomer.Oid), New OperandValue(o.SerialNo), New OperandValue(o.Oid), New OperandValue(o.Remarks), New OperandValue(item.Oid)})

            Next
            ObjectSpace.Refresh()

        ElseIf View.Id.Equals("HospitalDonorsCreateInvoice_DetailView") Then
            Dim o As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, tblRMISRevenueInvoiceH)

            For Each item As tblRMISRevenueInvoiceD In o.tblRMISRevenueInvoiceDs
                ' Same per-line calls, for the donors view.
                Dim costResults = TryCast(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISHospitalCreateInvoice", New OperandValue() {New OperandValue(item.RevenueName.Oid), New OperandValue(item.RevenueTotalAmount), New OperandValue(item.Currency.Oid), New OperandValue(o.CRUser.Oid), New OperandValue(o.tblRMISCustomer.Oid), New OperandValue(o.SerialNo), New OperandValue(o.Oid), New OperandValue(o.Remarks), New OperandValue(item.Oid)})

            Next

            ObjectSpace.Refresh()
        End If

    End Sub


#End Region

End Class
