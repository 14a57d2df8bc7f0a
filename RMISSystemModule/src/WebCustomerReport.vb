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

    Protected Overrides Function NewDataSet() As System.Data.DataSet
        Return New WebCustomerDataSet()
    End Function
End Class
