<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankBalanceReportOnPeriod
	Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrPivotGridCustomTotal1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings4 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim XrPivotGridCustomTotal2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal()
        Me.BankAccountParameterTATableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.BankAccountParameterTATableAdapter()
        Me.DataSet_DBDetail1 = New FundAccountingSys.Module.DataSet_DBDetail()
        Me.FundParameterTaTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.DataSet_DBDetail2 = New FundAccountingSys.Module.DataSet_DBDetail()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_BankBalance_ReportTableAdapter2 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter()
        Me.fieldBank1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldBankName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldNetAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldPrevAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldFundName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.SP1_DataBaseDetailTableAdapter = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter()
        Me.SP_BankBalance_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter()
        Me.CalculatedField1 = New DevExpress.XtraReports.UI.CalculatedField()
        Me.BankAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SP_BS_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Fund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllAccounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllFunds = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowLocalAmounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid2 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField3 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField4 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField5 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField6 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField7 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField8 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField9 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField10 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField11 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField12 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.GroupFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SP_BankBalance_Report_OnPeriodTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_Report_OnPeriodTableAdapter()
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet_DBDetail2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'BankAccountParameterTATableAdapter1
        '
        Me.BankAccountParameterTATableAdapter1.ClearBeforeFill = True
        '
        'DataSet_DBDetail1
        '
        Me.DataSet_DBDetail1.DataSetName = "DataSet_DBDetail"
        Me.DataSet_DBDetail1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FundParameterTaTableAdapter1
        '
        Me.FundParameterTaTableAdapter1.ClearBeforeFill = True
        '
        'Detail
        '
        Me.Detail.Expanded = False
        Me.Detail.HeightF = 45.8334!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'DataSet_DBDetail2
        '
        Me.DataSet_DBDetail2.DataSetName = "DataSet_DBDetail"
        Me.DataSet_DBDetail2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'XrPivotGrid1
        '
        Me.XrPivotGrid1.Appearance.CustomTotalCell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.CustomTotalCell.WordWrap = True
        Me.XrPivotGrid1.Appearance.FieldHeader.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.WordWrap = True
        Me.XrPivotGrid1.DataAdapter = Me.SP_BankBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid1.DataMember = "SP_BankBalance_Report_OnPeriod"
        Me.XrPivotGrid1.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldBank1, Me.fieldCurrencyID1, Me.fieldAmount1, Me.fieldLocalAmount1, Me.fieldBankName1, Me.fieldAccount1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldfund1, Me.fieldNetAmount, Me.fieldPrevAmount, Me.fieldFundName})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(6.357829E-05!, 0.0!)
        Me.XrPivotGrid1.Name = "XrPivotGrid1"
        Me.XrPivotGrid1.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid1.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid1.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid1.OptionsPrint.PrintUnusedFilterFields = False
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(1124.0!, 448.9584!)
        '
        'SP_BankBalance_ReportTableAdapter2
        '
        Me.SP_BankBalance_ReportTableAdapter2.ClearBeforeFill = True
        '
        'fieldBank1
        '
        Me.fieldBank1.Appearance.Cell.WordWrap = True
        Me.fieldBank1.AreaIndex = 0
        Me.fieldBank1.Caption = "Bank"
        Me.fieldBank1.FieldName = "Bank"
        Me.fieldBank1.Name = "fieldBank1"
        Me.fieldBank1.Width = 130
        '
        'fieldCurrencyID1
        '
        Me.fieldCurrencyID1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencyID1.AreaIndex = 1
        Me.fieldCurrencyID1.Caption = "Currency ID"
        Me.fieldCurrencyID1.FieldName = "CurrencyID"
        Me.fieldCurrencyID1.Name = "fieldCurrencyID1"
        '
        'fieldAmount1
        '
        Me.fieldAmount1.Appearance.Cell.WordWrap = True
        Me.fieldAmount1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldAmount1.AreaIndex = 0
        Me.fieldAmount1.Caption = "المبلغ"
        Me.fieldAmount1.CellFormat.FormatString = "n2"
        Me.fieldAmount1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount1.CustomTotals.AddRange(New DevExpress.XtraPivotGrid.PivotGridCustomTotalBase() {XrPivotGridCustomTotal1})
        Me.fieldAmount1.FieldName = "Amount"
        Me.fieldAmount1.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldAmount1.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount1.GrandTotalText = "المجموع"
        Me.fieldAmount1.Name = "fieldAmount1"
        Me.fieldAmount1.Options.ShowGrandTotal = False
        Me.fieldAmount1.TotalCellFormat.FormatString = "n2"
        Me.fieldAmount1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount1.TotalValueFormat.FormatString = "n2"
        Me.fieldAmount1.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount1.ValueFormat.FormatString = "n2"
        Me.fieldAmount1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldLocalAmount1
        '
        Me.fieldLocalAmount1.Appearance.Cell.WordWrap = True
        Me.fieldLocalAmount1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldLocalAmount1.AreaIndex = 1
        Me.fieldLocalAmount1.Caption = "المبلغ المعادل"
        Me.fieldLocalAmount1.CellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.FieldName = "LocalAmount"
        Me.fieldLocalAmount1.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.GrandTotalText = "المجموع"
        Me.fieldLocalAmount1.Name = "fieldLocalAmount1"
        Me.fieldLocalAmount1.TotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.TotalValueFormat.FormatString = "n2"
        Me.fieldLocalAmount1.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.ValueFormat.FormatString = "n2"
        Me.fieldLocalAmount1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldBankName1
        '
        Me.fieldBankName1.Appearance.Cell.WordWrap = True
        Me.fieldBankName1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldBankName1.AreaIndex = 1
        Me.fieldBankName1.Caption = "البنك"
        Me.fieldBankName1.FieldName = "BankName"
        Me.fieldBankName1.Name = "fieldBankName1"
        Me.fieldBankName1.Options.ShowTotals = False
        Me.fieldBankName1.RowValueLineCount = 2
        Me.fieldBankName1.UnboundFieldName = "fieldBankName1"
        Me.fieldBankName1.Width = 160
        '
        'fieldAccount1
        '
        Me.fieldAccount1.Appearance.Cell.WordWrap = True
        Me.fieldAccount1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccount1.AreaIndex = 2
        Me.fieldAccount1.Caption = "الحساب"
        Me.fieldAccount1.FieldName = "Account"
        Me.fieldAccount1.Name = "fieldAccount1"
        Me.fieldAccount1.RowValueLineCount = 2
        Me.fieldAccount1.UnboundFieldName = "fieldAccount1"
        Me.fieldAccount1.Width = 160
        '
        'fieldCurrencyName1
        '
        Me.fieldCurrencyName1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencyName1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldCurrencyName1.AreaIndex = 0
        Me.fieldCurrencyName1.Caption = "العملة"
        Me.fieldCurrencyName1.FieldName = "CurrencyName"
        Me.fieldCurrencyName1.Name = "fieldCurrencyName1"
        '
        'fieldCurrencySign1
        '
        Me.fieldCurrencySign1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencySign1.AreaIndex = 2
        Me.fieldCurrencySign1.Caption = "Currency Sign"
        Me.fieldCurrencySign1.FieldName = "CurrencySign"
        Me.fieldCurrencySign1.Name = "fieldCurrencySign1"
        '
        'fieldfund1
        '
        Me.fieldfund1.Appearance.Cell.WordWrap = True
        Me.fieldfund1.AreaIndex = 3
        Me.fieldfund1.Caption = "الموازنةID"
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
        '
        'fieldNetAmount
        '
        Me.fieldNetAmount.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldNetAmount.AreaIndex = 3
        Me.fieldNetAmount.Caption = "الرصيد النهائي"
        Me.fieldNetAmount.CellFormat.FormatString = "n2"
        Me.fieldNetAmount.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldNetAmount.FieldName = "NetAmount"
        Me.fieldNetAmount.Name = "fieldNetAmount"
        Me.fieldNetAmount.Options.ShowValues = False
        '
        'fieldPrevAmount
        '
        Me.fieldPrevAmount.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldPrevAmount.AreaIndex = 2
        Me.fieldPrevAmount.Caption = "الرصيد المدور"
        Me.fieldPrevAmount.CellFormat.FormatString = "n2"
        Me.fieldPrevAmount.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldPrevAmount.FieldName = "PrevAmount"
        Me.fieldPrevAmount.Name = "fieldPrevAmount"
        Me.fieldPrevAmount.Options.ShowValues = False
        '
        'fieldFundName
        '
        Me.fieldFundName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldFundName.AreaIndex = 0
        Me.fieldFundName.Caption = "الموازنة"
        Me.fieldFundName.FieldName = "FundName"
        Me.fieldFundName.Name = "fieldFundName"
        Me.fieldFundName.UnboundFieldName = "fieldFundName"
        Me.fieldFundName.Width = 160
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 191.6667!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'SP1_DataBaseDetailTableAdapter
        '
        Me.SP1_DataBaseDetailTableAdapter.ClearBeforeFill = True
        '
        'SP_BankBalance_ReportTableAdapter1
        '
        Me.SP_BankBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'CalculatedField1
        '
        Me.CalculatedField1.FieldType = DevExpress.XtraReports.UI.FieldType.DateTime
        Me.CalculatedField1.Name = "CalculatedField1"
        '
        'BankAccount
        '
        Me.BankAccount.Description = "الحساب البنكي"
        DynamicListLookUpSettings3.DataAdapter = Me.BankAccountParameterTATableAdapter1
        DynamicListLookUpSettings3.DataMember = "BankAccountParameterTA"
        DynamicListLookUpSettings3.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings3.DisplayMember = "BankAccountName"
        DynamicListLookUpSettings3.ValueMember = "serialno"
        Me.BankAccount.LookUpSettings = DynamicListLookUpSettings3
        Me.BankAccount.Name = "BankAccount"
        '
        'SP_BS_ReportTableAdapter1
        '
        Me.SP_BS_ReportTableAdapter1.ClearBeforeFill = True
        '
        'ToDate
        '
        Me.ToDate.Description = "إلى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'Fund
        '
        Me.Fund.Description = "الموازنة"
        DynamicListLookUpSettings4.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings4.DataMember = "FundParameterTa"
        DynamicListLookUpSettings4.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings4.DisplayMember = "FundName"
        DynamicListLookUpSettings4.ValueMember = "FundParameterTa.serialno"
        Me.Fund.LookUpSettings = DynamicListLookUpSettings4
        Me.Fund.Name = "Fund"
        Me.Fund.Type = GetType(Integer)
        Me.Fund.ValueInfo = "0"
        '
        'ShowAllAccounts
        '
        Me.ShowAllAccounts.Description = "إظهار جميع الحسابات"
        Me.ShowAllAccounts.Name = "ShowAllAccounts"
        Me.ShowAllAccounts.Type = GetType(Boolean)
        Me.ShowAllAccounts.ValueInfo = "False"
        '
        'ShowAllFunds
        '
        Me.ShowAllFunds.Description = "إظهار جميع الموازنات"
        Me.ShowAllFunds.Name = "ShowAllFunds"
        Me.ShowAllFunds.Type = GetType(Boolean)
        Me.ShowAllFunds.ValueInfo = "False"
        '
        'ShowZeroBalance
        '
        Me.ShowZeroBalance.Description = "إظهار الأرصدة الصفرية"
        Me.ShowZeroBalance.Name = "ShowZeroBalance"
        Me.ShowZeroBalance.Type = GetType(Boolean)
        Me.ShowZeroBalance.ValueInfo = "False"
        '
        'ShowLocalAmounts
        '
        Me.ShowLocalAmounts.Name = "ShowLocalAmounts"
        Me.ShowLocalAmounts.Type = GetType(Boolean)
        Me.ShowLocalAmounts.ValueInfo = "False"
        Me.ShowLocalAmounts.Visible = False
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid1})
        Me.GroupHeader1.HeightF = 448.9584!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrPageInfo2, Me.XrPageInfo3, Me.XrLabel8, Me.XrLabel9})
        Me.PageFooter.HeightF = 35.41667!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1003.0!, 6.208356!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(6.103516E-05!, 6.208336!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(156.2501!, 6.208336!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(788.5417!, 6.208356!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(158.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(449.5!, 6.208356!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "نظم المثال للبرمجيات"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel10, Me.XrLabel11, Me.XrSubreport1, Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7})
        Me.ReportHeader.HeightF = 245.5416!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(804.875!, 156.8333!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = "XrLabel5"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(1034.042!, 156.8333!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = ": الى تاريخ"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1124.0!, 94.875!)
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(335.4167!, 100.0!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(433.3334!, 43.83333!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "تقرير أرصدة البنوك بكافة العملات"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(1034.042!, 133.8333!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ": من تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1034.042!, 179.8333!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = " :الحساب البنكي"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1034.042!, 202.9999!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = ": الموازنة"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(804.875!, 133.8333!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(804.875!, 179.8333!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "XrLabel6"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(804.875!, 202.8333!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "XrLabel7"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'FromDate
        '
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid2})
        Me.GroupHeader2.HeightF = 448.9584!
        Me.GroupHeader2.Level = 1
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'XrPivotGrid2
        '
        Me.XrPivotGrid2.Appearance.CustomTotalCell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid2.Appearance.CustomTotalCell.WordWrap = True
        Me.XrPivotGrid2.Appearance.FieldHeader.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGrid2.Appearance.FieldHeader.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid2.Appearance.FieldHeader.WordWrap = True
        Me.XrPivotGrid2.DataAdapter = Me.SP_BankBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid2.DataMember = "SP_BankBalance_Report_OnPeriod"
        Me.XrPivotGrid2.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.XrPivotGridField11, Me.XrPivotGridField12})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPivotGrid2.Name = "XrPivotGrid2"
        Me.XrPivotGrid2.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid2.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid2.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid2.OptionsPrint.PrintUnusedFilterFields = False
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(1124.0!, 448.9584!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField1.AreaIndex = 0
        Me.XrPivotGridField1.Caption = "Bank"
        Me.XrPivotGridField1.FieldName = "Bank"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        Me.XrPivotGridField1.Width = 130
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField2.AreaIndex = 1
        Me.XrPivotGridField2.Caption = "Currency ID"
        Me.XrPivotGridField2.FieldName = "CurrencyID"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField3.AreaIndex = 0
        Me.XrPivotGridField3.Caption = "المبلغ"
        Me.XrPivotGridField3.CellFormat.FormatString = "n2"
        Me.XrPivotGridField3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.CustomTotals.AddRange(New DevExpress.XtraPivotGrid.PivotGridCustomTotalBase() {XrPivotGridCustomTotal2})
        Me.XrPivotGridField3.FieldName = "Amount"
        Me.XrPivotGridField3.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField3.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.GrandTotalText = "المجموع"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        Me.XrPivotGridField3.Options.ShowGrandTotal = False
        Me.XrPivotGridField3.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField3.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.TotalValueFormat.FormatString = "n2"
        Me.XrPivotGridField3.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField3.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField4
        '
        Me.XrPivotGridField4.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField4.AreaIndex = 1
        Me.XrPivotGridField4.Caption = "المبلغ المعادل"
        Me.XrPivotGridField4.CellFormat.FormatString = "n2"
        Me.XrPivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.FieldName = "LocalAmount"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.GrandTotalText = "المجموع"
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        Me.XrPivotGridField4.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.TotalValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField5.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField5.AreaIndex = 0
        Me.XrPivotGridField5.Caption = "البنك"
        Me.XrPivotGridField5.FieldName = "BankName"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        Me.XrPivotGridField5.Options.ShowTotals = False
        Me.XrPivotGridField5.RowValueLineCount = 2
        Me.XrPivotGridField5.UnboundFieldName = "fieldBankName1"
        Me.XrPivotGridField5.Width = 160
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField6.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField6.AreaIndex = 1
        Me.XrPivotGridField6.Caption = "الحساب"
        Me.XrPivotGridField6.FieldName = "Account"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        Me.XrPivotGridField6.RowValueLineCount = 2
        Me.XrPivotGridField6.UnboundFieldName = "fieldAccount1"
        Me.XrPivotGridField6.Width = 160
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField7.AreaIndex = 0
        Me.XrPivotGridField7.Caption = "العملة"
        Me.XrPivotGridField7.FieldName = "CurrencyName"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField8.AreaIndex = 2
        Me.XrPivotGridField8.Caption = "Currency Sign"
        Me.XrPivotGridField8.FieldName = "CurrencySign"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField9.AreaIndex = 3
        Me.XrPivotGridField9.Caption = "الموازنةID"
        Me.XrPivotGridField9.FieldName = "fund"
        Me.XrPivotGridField9.Name = "XrPivotGridField9"
        '
        'XrPivotGridField10
        '
        Me.XrPivotGridField10.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField10.AreaIndex = 3
        Me.XrPivotGridField10.Caption = "الرصيد النهائي"
        Me.XrPivotGridField10.CellFormat.FormatString = "n2"
        Me.XrPivotGridField10.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField10.FieldName = "NetAmount"
        Me.XrPivotGridField10.Name = "XrPivotGridField10"
        Me.XrPivotGridField10.Options.ShowValues = False
        '
        'XrPivotGridField11
        '
        Me.XrPivotGridField11.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField11.AreaIndex = 2
        Me.XrPivotGridField11.Caption = "الرصيد المدور"
        Me.XrPivotGridField11.CellFormat.FormatString = "n2"
        Me.XrPivotGridField11.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField11.FieldName = "PrevAmount"
        Me.XrPivotGridField11.Name = "XrPivotGridField11"
        Me.XrPivotGridField11.Options.ShowValues = False
        '
        'XrPivotGridField12
        '
        Me.XrPivotGridField12.AreaIndex = 4
        Me.XrPivotGridField12.Caption = "الموازنة"
        Me.XrPivotGridField12.FieldName = "FundName"
        Me.XrPivotGridField12.Name = "XrPivotGridField12"
        Me.XrPivotGridField12.UnboundFieldName = "fieldFundName"
        Me.XrPivotGridField12.Width = 160
        '
        'GroupFund
        '
        Me.GroupFund.Description = "فرز الموازنات"
        Me.GroupFund.Name = "GroupFund"
        Me.GroupFund.Type = GetType(Boolean)
        Me.GroupFund.ValueInfo = "True"
        '
        'SP_BankBalance_Report_OnPeriodTableAdapter1
        '
        Me.SP_BankBalance_Report_OnPeriodTableAdapter1.ClearBeforeFill = True
        '
        'BankBalanceReportOnPeriod
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.PageFooter, Me.ReportHeader, Me.GroupHeader2})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.CalculatedField1})
        Me.DataAdapter = Me.SP_BankBalance_Report_OnPeriodTableAdapter1
        Me.DataMember = "SP_BankBalance_Report_OnPeriod"
        Me.DataSource = Me.DataSet_DBDetail1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(27, 18, 192, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.BankAccount, Me.Fund, Me.ShowAllAccounts, Me.ShowAllFunds, Me.GroupFund, Me.ShowZeroBalance, Me.ShowLocalAmounts})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "14.2"
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet_DBDetail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DataSet_DBDetail1 As FundAccountingSys.Module.DataSet_DBDetail
    Friend WithEvents SP1_DataBaseDetailTableAdapter As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter
    Friend WithEvents SP_BankBalance_ReportTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents SP_BankBalance_ReportTableAdapter2 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
    Friend WithEvents fieldBank1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLocalAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldBankName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencySign1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents DataSet_DBDetail2 As FundAccountingSys.Module.DataSet_DBDetail
    Friend WithEvents fieldfund1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents CalculatedField1 As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents BankAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SP_BS_ReportTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter
    Friend WithEvents BankAccountParameterTATableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.BankAccountParameterTATableAdapter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllAccounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllFunds As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowLocalAmounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FundParameterTaTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldNetAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldPrevAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents fieldFundName As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents GroupHeader2 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrPivotGrid2 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField3 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField4 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField5 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField6 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField7 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField8 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField9 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField10 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField11 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField12 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents GroupFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SP_BankBalance_Report_OnPeriodTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_BankBalance_Report_OnPeriodTableAdapter
End Class
