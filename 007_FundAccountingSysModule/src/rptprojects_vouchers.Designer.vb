Partial Class rptprojects_vouchers
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    Private ghfund2 As New DevExpress.XtraReports.UI.GroupHeaderBand()
    Private gffund2 As New DevExpress.XtraReports.UI.GroupFooterBand()
    Private ghAccount2 As New DevExpress.XtraReports.UI.GroupHeaderBand()
    Private gfAccount2 As New DevExpress.XtraReports.UI.GroupFooterBand()
    Private Detail2 As New DevExpress.XtraReports.UI.DetailBand()

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.Balance_Sheet_DS1 = New FundAccountingSys.[Module].Balance_Sheet_DS()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FromFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FromProject = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToProject = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GHFund = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GHAccount = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.GFAccount = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.GFFund = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.ShowFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FromCurrency = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToCurrency = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel56 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel55 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel54 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel50 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel61 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel60 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel58 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel57 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel64 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel62 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel63 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ShowDetails = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel59 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel48 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel68 = New DevExpress.XtraReports.UI.XRLabel()
        Me.SP_BS_ReportTableAdapter1 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter()
        Me.SP_AccountBalance_ReportTableAdapter1 = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.SP_Projects_VouchersTableAdapter1 = New FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.SP_Projects_VouchersTableAdapter()
        Me.DataAdapter = Me.SP_Projects_VouchersTableAdapter1
        Me.DataSource = Me.Balance_Sheet_DS1
        Me.DataMember = "SP_Projects_Vouchers"
        Me.FromDate.Name = "FromDate"
        Me.ToDate.Name = "ToDate"
        Me.FromFund.Name = "FromFund"
        Me.ToFund.Name = "ToFund"
        Me.FromProject.Name = "FromProject"
        Me.ToProject.Name = "ToProject"
        Me.ShowFund.Name = "ShowFund"
        Me.FromAccount.Name = "FromAccount"
        Me.ToAccount.Name = "ToAccount"
        Me.FromCurrency.Name = "FromCurrency"
        Me.ToCurrency.Name = "ToCurrency"
        Me.ShowDetails.Name = "ShowDetails"
        Me.PageHeader.Controls.Add(Me.XrSubreport1)
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.GHFund, Me.GHAccount, Me.GFAccount, Me.GFFund})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.FromFund, Me.ToFund, Me.FromProject, Me.ToProject, Me.ShowFund, Me.FromAccount, Me.ToAccount, Me.FromCurrency, Me.ToCurrency, Me.ShowDetails})
    End Sub
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents SP_Projects_VouchersTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.SP_Projects_VouchersTableAdapter
End Class
