Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.BarCode
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Partial Public Class HospitalRVCredit

    ''' <summary>
    ''' Runs on every data request, so CreateReceiptVoucherController.ReceiptV must be set first.
    ''' </summary>
    Private Sub HospitalRVCredit_DataSourceDemanded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceDemanded

        Dim CurrencyRateReports As XtraReport = CType(sender, HospitalRVCredit)

        ' Create a new DataSet instance.
        Dim dataSet As New RVCDataSet()
        ' Create a new Adapter instance.
        Dim adapter As New RVCDataSetTableAdapters.RMISReceiptVoucherReportSPCTableAdapter()
        ' Fill the XtraReport's DataSource (DataSet) with data.
        adapter.Fill(dataSet.RMISReceiptVoucherReportSPC, CInt(CreateReceiptVoucherController.ReceiptV.SerialNo))
        ' Replaces the designer-bound RvcDataSet1, so each print shows only rows for the current
        ' voucher's SerialNo.
        CurrencyRateReports.DataSource = dataSet

    End Sub
End Class
