''' <summary>
''' The web customer's account statement, registered as the predefined report WebCustomerData
''' that "كشف حساب" on the web customer's dashboard opens: the entries of the customer
''' CreateReceiptVoucherController.CurrentUser (procedure RMISWebCustomerAccountsReportSP).
''' </summary>
Public Class WebCustomerReport
    Inherits HospitalCustomerReport

    Public Sub New()
        MyBase.New("RMISWebCustomerAccountsReportSP", "AgreementNo")
    End Sub

    Protected Overrides Function Statement() As System.Data.DataSet
        Dim dataSet As New WebCustomerDataSet()
        Dim adapter As New WebCustomerDataSetTableAdapters.RMISWebCustomerAccountsReportSPTableAdapter()
        adapter.Fill(dataSet.RMISWebCustomerAccountsReportSP, CreateReceiptVoucherController.CurrentUser.Oid)
        Return dataSet
    End Function
End Class
