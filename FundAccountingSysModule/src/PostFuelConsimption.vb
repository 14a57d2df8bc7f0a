' Creates obligation vouchers for a fuel consumption record from its detail view by running the
' PostFuelConsumption_CreateObligationVouchers stored procedure with 0, the record's SerialNo and
' the current time. Creation is refused with a message when any obligation already linked to the
' record has a status whose SerialNo is not 4. On success, the procedure's first returned value is
' shown as a count. A returned "0" or any exception gives a failure message. The list view branch
' does nothing.
Imports System
Imports System.Linq

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports FundAccountingSys.[Module].Reports
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors

Partial Public Class PostFuelConsimption
    Inherits ViewController

    Sub New()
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


    Private Sub CreateObligation_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateObligation.Execute

        If View.Id = "TransportVoucherH_ListView" Then

        ElseIf View.Id = "FuelConsumption_DetailView" Then
            ' The procedure runs on the session of the view's own object space.
            Dim TempSession As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
            Dim TempConsumption As FuelConsumption = CType(View.CurrentObject, FuelConsumption)
            Dim TempObligationCreated As Boolean = False
            ' A record whose Obligations collection is Nothing gets no procedure call and no
            ' message.
            If Not IsNothing(TempConsumption.Obligations) Then
                If TempConsumption.Obligations.Count <> 0 Then
                    ' One linked obligation with a status other than 4 is enough to block
                    ' creation; the loop does not stop early.
                    For Each Row As tblObligationsH In TempConsumption.Obligations
                        If Not Row.tblConfObligationStatus.SerialNo = 4 Then
                            TempObligationCreated = True
                        End If
                    Next
                    If TempObligationCreated = False Then
                        Dim ResultTable As DevExpress.Xpo.DB.SelectedData
                        Try
                            ResultTable = TempSession.ExecuteSproc("PostFuelConsumption_CreateObligationVouchers", New DevExpress.Data.Filtering.OperandValue() {0, New DevExpress.Data.Filtering.OperandValue(TempConsumption.SerialNo), New DevExpress.Data.Filtering.OperandValue(Date.Now)})

                            ' The first value of the first row of the first result set is read as
                            ' text. "0" means nothing was created; any other value, e.g. "3", is
                            ' appended to the success message. An empty result throws and lands in
                            ' the Catch.
                            If Not ResultTable.ResultSet(0).Rows(0).Values(0).ToString = "0" Then
                                DevExpress.XtraEditors.XtraMessageBox.Show(" تمت العملية بنجاح, تم انشاء " & ResultTable.ResultSet(0).Rows(0).Values(0).ToString)
                            Else
                                DevExpress.XtraEditors.XtraMessageBox.Show(" لم تتم عملية الترحيل بنجاح")
                            End If
                        Catch ex As Exception
                            DevExpress.XtraEditors.XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح")
                        End Try
                        ObjectSpace.Refresh()
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(" لا يمكن انشاء سندات التزام لارتباط السند الحالي بسندات التزام غير مرحلة او غير معكوسة")
                    End If
                Else
                    ' With no linked obligations there is nothing to check, so the same call is
                    ' made directly.
                    Dim ResultTable As DevExpress.Xpo.DB.SelectedData
                    Try
                        ResultTable = TempSession.ExecuteSproc("PostFuelConsumption_CreateObligationVouchers", New DevExpress.Data.Filtering.OperandValue() {0, New DevExpress.Data.Filtering.OperandValue(TempConsumption.SerialNo), New DevExpress.Data.Filtering.OperandValue(Date.Now)})

                        If Not ResultTable.ResultSet(0).Rows(0).Values(0).ToString = "0" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(" تمت العملية بنجاح, تم انشاء " & ResultTable.ResultSet(0).Rows(0).Values(0).ToString)
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(" لم تتم عملية الترحيل بنجاح")
                        End If
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show("لم تتم عملية الترحيل بنجاح")
                    End Try
                    ObjectSpace.Refresh()
                End If
            End If
        End If
    End Sub

End Class
