Imports DevExpress.XtraReports.UI

''' <summary>
''' The hospital customer's account statement, registered as the predefined report
''' HospitalCustomer that the customer's "كشف حساب" opens: the entries of the customer
''' CreateReceiptVoucherController.CurrentUser (procedure RMISHospitalCustomerAccountsReportSP).
''' </summary>
Public Class HospitalCustomerReport
    Inherits XtraReport

    Private ReadOnly Table As String

    Public Sub New()
        Me.New("RMISHospitalCustomerAccountsReportSP", "Remarks")
    End Sub

    ''' <summary>
    ''' The statement's layout over the data set table of that name; its last column differs
    ''' between the statements.
    ''' </summary>
    Protected Sub New(ByVal table As String, ByVal lastColumn As String)
        Me.Table = table
        Dim header As New ReportHeaderBand With {.Name = "ReportHeader"}
        header.Controls.Add(New XRLabel With {.Name = "Title", .Text = "كشف حساب"})
        header.Controls.AddRange({Bound("CustomerNo", ""), Bound("CustomerName", ""), Bound("AddressName", "")})
        Dim detail As New DetailBand With {.Name = "Detail"}
        detail.Controls.AddRange({Bound("NoteDate", "{0:dd/MM/yyyy}"), Bound("Note", ""), Bound("NoteNo", ""), Bound("RevenueName", ""), Bound("CurrencyName", ""),
                                  Bound("TotalAmount", "{0:n2}"), Bound("ToUserLocalAmount", "{0:n2}"), Bound("FromUserLocalAmount", "{0:n2}"), Bound(lastColumn, "")})
        Dim footer As New ReportFooterBand With {.Name = "ReportFooter"}
        Dim balance As XRLabel = Bound("Balance", "{0:n2}")
        balance.Summary = New XRSummary(SummaryRunning.Report, SummaryFunc.Sum, "{0:n2}")
        footer.Controls.AddRange({New XRLabel With {.Name = "BalanceLabel", .Text = "الرصيد"}, balance})
        Bands.AddRange(New Band() {header, detail, footer})
    End Sub

    Private Function Bound(ByVal column As String, ByVal format As String) As XRLabel
        Dim label As New XRLabel With {.Name = column}
        label.DataBindings.Add("Text", Nothing, Table & "." & column, format)
        Return label
    End Function

    ''' <summary>
    ''' The data set whose table of the statement's name the statement's procedure fills.
    ''' </summary>
    Protected Overridable Function NewDataSet() As System.Data.DataSet
        Return New HospitalCustomerData()
    End Function

    ''' <summary>
    ''' Runs on every data request, so CreateReceiptVoucherController.CurrentUser must be set first.
    ''' The procedure has the name of the table it fills.
    ''' </summary>
    Private Sub HospitalCustomerReport_DataSourceDemanded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataSourceDemanded
        Dim dataSet As System.Data.DataSet = NewDataSet()
        Using adapter As New System.Data.SqlClient.SqlDataAdapter("dbo." & Table, FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr)
            adapter.SelectCommand.CommandType = System.Data.CommandType.StoredProcedure
            adapter.SelectCommand.Parameters.AddWithValue("@Customer", CreateReceiptVoucherController.CurrentUser.Oid)
            adapter.Fill(dataSet.Tables(Table))
        End Using
        DataSource = dataSet
        DataMember = Table
    End Sub
End Class
