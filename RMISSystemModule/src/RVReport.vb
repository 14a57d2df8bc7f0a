' Builds the receipt voucher print entirely in code: a header with the title and voucher fields,
' one detail row per line the procedure returns, and a footer with a grand total. Every label is
' bound to a column of the RMISReceiptVoucherReportSPD table. That table is filled only when the
' report asks for data, by calling the procedure with the current voucher's serial number.
Imports DevExpress.XtraReports.UI

''' <summary>
''' The receipt voucher print, registered as the predefined report RVReport that the voucher's
''' print action and the print prompt after a save open: the notes that the voucher
''' CreateReceiptVoucherController.ReceiptV pays (procedure RMISReceiptVoucherReportSPD).
''' </summary>
Public Class RVReport
    Inherits XtraReport

    Public Sub New()
        Dim header As New ReportHeaderBand With {.Name = "ReportHeader"}
        header.Controls.Add(New XRLabel With {.Name = "Title", .Text = "سند قبض"})
        header.Controls.AddRange({Bound("ReceiptNo", ""), Bound("CustomerName", ""), Bound("CRDate", "{0:dd/MM/yyyy}"), Bound("CRUser", "")})
        Dim detail As New DetailBand With {.Name = "Detail"}
        detail.Controls.AddRange({Bound("Note", ""), Bound("RevenueName", ""), Bound("OldAgreementNo", ""), Bound("CurrencyName", ""), Bound("CurrencyRate", ""),
                                  Bound("TotalAmount", "{0:n2}"), Bound("localTotalAmount", "{0:n2}"), Bound("PaymentMethod", ""), Bound("chequeNo", "")})
        Dim footer As New ReportFooterBand With {.Name = "ReportFooter"}
        Dim total As XRLabel = Bound("localTotalAmount", "{0:n2}")
        ' Because the summary runs over the whole report, this footer label shows the sum of
        ' localTotalAmount across all detail rows rather than a single row's value.
        total.Summary = New XRSummary(SummaryRunning.Report, SummaryFunc.Sum, "{0:n2}")
        footer.Controls.AddRange({New XRLabel With {.Name = "TotalLabel", .Text = "المجموع"}, total})
        Bands.AddRange(New Band() {header, detail, footer})
    End Sub

    Private Shared Function Bound(ByVal column As String, ByVal format As String) As XRLabel
        Dim label As New XRLabel With {.Name = column}
        ' The "RMISReceiptVoucherReportSPD." prefix must match the DataMember assigned after
        ' filling, or the labels resolve to no data.
        label.DataBindings.Add("Text", Nothing, "RMISReceiptVoucherReportSPD." & column, format)
        Return label
    End Function

    ''' <summary>
    ''' Runs on every data request, so CreateReceiptVoucherController.ReceiptV must be set first.
    ''' </summary>
    Private Sub RVReport_DataSourceDemanded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceDemanded
        Dim dataSet As New RVDDataSet()
        Using adapter As New System.Data.SqlClient.SqlDataAdapter("dbo.RMISReceiptVoucherReportSPD", FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr)
            adapter.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure
            adapter.SelectCommand.Parameters.AddWithValue("@SerialNo", CInt(CreateReceiptVoucherController.ReceiptV.SerialNo))
            adapter.Fill(dataSet.RMISReceiptVoucherReportSPD)
        End Using
        ' The data set may hold several tables, so DataMember picks the filled one that the bound
        ' paths refer to.
        DataSource = dataSet
        DataMember = "RMISReceiptVoucherReportSPD"
    End Sub
End Class
