Imports DevExpress.XtraReports.UI

''' <summary>
''' The hospital customer's account statement, registered as the predefined report
''' HospitalCustomer that the customer's "كشف حساب" opens: the entries of the customer
''' CreateReceiptVoucherController.CurrentUser (procedure RMISHospitalCustomerAccountsReportSP).
''' </summary>
Public Class HospitalCustomerReport
    Inherits XtraReport

    Public Sub New()
        Dim header As New ReportHeaderBand With {.Name = "ReportHeader"}
        header.Controls.Add(New XRLabel With {.Name = "Title", .Text = "كشف حساب"})
        header.Controls.AddRange({Bound("CustomerNo", ""), Bound("CustomerName", ""), Bound("AddressName", "")})
        Dim detail As New DetailBand With {.Name = "Detail"}
        detail.Controls.AddRange({Bound("NoteDate", "{0:dd/MM/yyyy}"), Bound("Note", ""), Bound("NoteNo", ""), Bound("RevenueName", ""), Bound("CurrencyName", ""),
                                  Bound("TotalAmount", "{0:n2}"), Bound("ToUserLocalAmount", "{0:n2}"), Bound("FromUserLocalAmount", "{0:n2}"), Bound("Remarks", "")})
        Dim footer As New ReportFooterBand With {.Name = "ReportFooter"}
        Dim balance As XRLabel = Bound("Balance", "{0:n2}")
        balance.Summary = New XRSummary(SummaryRunning.Report, SummaryFunc.Sum, "{0:n2}")
        footer.Controls.AddRange({New XRLabel With {.Name = "BalanceLabel", .Text = "الرصيد"}, balance})
        Bands.AddRange(New Band() {header, detail, footer})
    End Sub

    Private Shared Function Bound(ByVal column As String, ByVal format As String) As XRLabel
        Dim label As New XRLabel With {.Name = column}
        label.DataBindings.Add("Text", Nothing, "RMISHospitalCustomerAccountsReportSP." & column, format)
        Return label
    End Function

    ''' <summary>
    ''' Runs on every data request, so CreateReceiptVoucherController.CurrentUser must be set first.
    ''' </summary>
    Private Sub HospitalCustomerReport_DataSourceDemanded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceDemanded
        Dim dataSet As New HospitalCustomerData()
        Dim adapter As New HospitalCustomerDataTableAdapters.RMISHospitalCustomerAccountsReportSPTableAdapter()
        adapter.Fill(dataSet.RMISHospitalCustomerAccountsReportSP, CreateReceiptVoucherController.CurrentUser.Oid)
        DataSource = dataSet
        DataMember = "RMISHospitalCustomerAccountsReportSP"
    End Sub
End Class
