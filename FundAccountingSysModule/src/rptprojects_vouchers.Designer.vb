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
        Me.Fund_ParameterTableAdapter1 = New FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Fund_ParameterTableAdapter()
        Me.Project_ParameterTableAdapter1 = New FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Project_ParameterTableAdapter()
        Me.Account_ParameterTableAdapter1 = New FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Account_ParameterTableAdapter()
        Me.Currency_ParameterTableAdapter1 = New FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Currency_ParameterTableAdapter()
        Me.DataAdapter = Me.SP_Projects_VouchersTableAdapter1
        Me.DataSource = Me.Balance_Sheet_DS1
        Me.DataMember = "SP_Projects_Vouchers"
        '
        ' the parameters: the date range, then the fund, project, account and currency ranges (the
        ' submit reads editors 2 to 9 in that order), each from its lookup, then the two switches
        '
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Type = GetType(Date)
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Description = "إلى تاريخ"
        Me.ToDate.Type = GetType(Date)
        Me.FromFund.Name = "FromFund"
        Me.FromFund.Description = "من موازنة"
        Me.ToFund.Name = "ToFund"
        Me.ToFund.Description = "إلى موازنة"
        Me.FromProject.Name = "FromProject"
        Me.FromProject.Description = "من مشروع"
        Me.ToProject.Name = "ToProject"
        Me.ToProject.Description = "إلى مشروع"
        Me.FromAccount.Name = "FromAccount"
        Me.FromAccount.Description = "من حساب"
        Me.ToAccount.Name = "ToAccount"
        Me.ToAccount.Description = "إلى حساب"
        Me.FromCurrency.Name = "FromCurrency"
        Me.FromCurrency.Description = "من عملة"
        Me.ToCurrency.Name = "ToCurrency"
        Me.ToCurrency.Description = "إلى عملة"
        For Each range In New Object()() {
                New Object() {Me.FromFund, Me.ToFund, "Fund_Parameter", Me.Fund_ParameterTableAdapter1, "FundName"},
                New Object() {Me.FromProject, Me.ToProject, "Project_Parameter", Me.Project_ParameterTableAdapter1, "ProjectName"},
                New Object() {Me.FromAccount, Me.ToAccount, "Account_Parameter", Me.Account_ParameterTableAdapter1, "AccountName"},
                New Object() {Me.FromCurrency, Me.ToCurrency, "Currency_Parameter", Me.Currency_ParameterTableAdapter1, "CurrencyName"}}
            For Each bound As DevExpress.XtraReports.Parameters.Parameter In New DevExpress.XtraReports.Parameters.Parameter() {range(0), range(1)}
                bound.Type = GetType(Integer)
                bound.ValueInfo = "0"
                bound.LookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings() With {.DataSource = Me.Balance_Sheet_DS1, .DataMember = range(2), .DataAdapter = range(3), .ValueMember = "SerialNo", .DisplayMember = range(4)}
            Next
        Next
        Me.ShowFund.Name = "ShowFund"
        Me.ShowFund.Description = "إظهار الموازنات"
        Me.ShowFund.Type = GetType(Boolean)
        Me.ShowFund.ValueInfo = "True"
        Me.ShowDetails.Name = "ShowDetails"
        Me.ShowDetails.Description = "إظهار التفاصيل"
        Me.ShowDetails.Type = GetType(Boolean)
        Me.ShowDetails.ValueInfo = "True"
        '
        ' the page header: the header subreport, the title and the ranges asked
        '
        Me.XrLabel4.Text = "سندات المشاريع"
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1, Me.XrLabel4, Me.XrLabel8, Me.XrLabel22, Me.XrLabel24, Me.XrLabel26, Me.XrLabel55, Me.XrLabel50, Me.XrLabel9, Me.XrLabel27})
        '
        ' a group per fund, in it a group per account with its balance brought forward, a line per voucher
        '
        Me.GHFund.Level = 1
        Me.GHFund.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("FundSerialNo"))
        Me.XrLabel13.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.FundSerialNo")
        Me.XrLabel45.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.FundNativeName")
        Me.GHFund.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.XrLabel45})
        Me.GHAccount.Level = 0
        Me.GHAccount.GroupFields.Add(New DevExpress.XtraReports.UI.GroupField("AccountsSerialNo"))
        Me.XrLabel48.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.AccountsSerialNo")
        Me.XrLabel54.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.AccountsNativeName")
        Me.XrLabel56.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.PrevAmnt", "{0:n2}")
        Me.GHAccount.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel48, Me.XrLabel54, Me.XrLabel56})
        Me.XrLabel57.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.ProjectNativeName")
        Me.XrLabel58.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.VoucherName")
        Me.XrLabel59.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.VoucherSerialNo")
        Me.XrLabel60.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.PostingDate", "{0:dd/MM/yyyy}")
        Me.XrLabel61.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.Debit", "{0:n2}")
        Me.XrLabel62.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.Credit", "{0:n2}")
        Me.XrLabel68.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.Descript")
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel57, Me.XrLabel58, Me.XrLabel59, Me.XrLabel60, Me.XrLabel61, Me.XrLabel62, Me.XrLabel68})
        Me.GFAccount.Level = 0
        Me.XrLabel63.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.NetAmount", "{0:n2}")
        Me.XrLabel63.Summary = New DevExpress.XtraReports.UI.XRSummary(DevExpress.XtraReports.UI.SummaryRunning.Group, DevExpress.XtraReports.UI.SummaryFunc.Sum, "{0:n2}")
        Me.GFAccount.Controls.Add(Me.XrLabel63)
        Me.GFFund.Level = 1
        Me.XrLabel64.DataBindings.Add("Text", Nothing, "SP_Projects_Vouchers.NetAmount", "{0:n2}")
        Me.XrLabel64.Summary = New DevExpress.XtraReports.UI.XRSummary(DevExpress.XtraReports.UI.SummaryRunning.Group, DevExpress.XtraReports.UI.SummaryFunc.Sum, "{0:n2}")
        Me.GFFund.Controls.Add(Me.XrLabel64)
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.PageHeader, Me.GHFund, Me.GHAccount, Me.GFAccount, Me.GFFund})
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.FromFund, Me.ToFund, Me.FromProject, Me.ToProject, Me.FromAccount, Me.ToAccount, Me.FromCurrency, Me.ToCurrency, Me.ShowFund, Me.ShowDetails})
    End Sub
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents SP_Projects_VouchersTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.SP_Projects_VouchersTableAdapter
    Friend WithEvents Fund_ParameterTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Fund_ParameterTableAdapter
    Friend WithEvents Project_ParameterTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Project_ParameterTableAdapter
    Friend WithEvents Account_ParameterTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Account_ParameterTableAdapter
    Friend WithEvents Currency_ParameterTableAdapter1 As FundAccountingSys.[Module].Balance_Sheet_DSTableAdapters.Currency_ParameterTableAdapter
End Class
