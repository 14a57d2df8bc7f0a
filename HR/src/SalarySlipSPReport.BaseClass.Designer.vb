Partial Class SalarySlipSPReport
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
