<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankBalanceReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Report overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrPivotGridCustomTotal1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridCustomTotal()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.BankAccountParameterTATableAdapter1 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.BankAccountParameterTATableAdapter()
        Me.DataSet_DBDetail1 = New FundAccountingSys.[Module].DataSet_DBDetail()
        Me.FundParameterTaTableAdapter1 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_BankBalance_ReportTableAdapter2 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter()
        Me.fieldBank1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldBankName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.DataSet_DBDetail2 = New FundAccountingSys.[Module].DataSet_DBDetail()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.SP1_DataBaseDetailTableAdapter = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter()
        Me.SP_BankBalance_ReportTableAdapter1 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter()
        Me.CalculatedField1 = New DevExpress.XtraReports.UI.CalculatedField()
        Me.BankAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SP_BS_ReportTableAdapter1 = New FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter()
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
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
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
        Me.Detail.HeightF = 168.75!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPivotGrid1
        '
        Me.XrPivotGrid1.Appearance.CustomTotalCell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.CustomTotalCell.WordWrap = True
        Me.XrPivotGrid1.Appearance.FieldHeader.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.WordWrap = True
        Me.XrPivotGrid1.DataAdapter = Me.SP_BankBalance_ReportTableAdapter2
        Me.XrPivotGrid1.DataMember = "SP_BankBalance_Report"
        Me.XrPivotGrid1.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldBank1, Me.fieldCurrencyID1, Me.fieldAmount1, Me.fieldLocalAmount1, Me.fieldBankName1, Me.fieldAccount1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldfund1})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPivotGrid1.Name = "XrPivotGrid1"
        Me.XrPivotGrid1.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid1.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid1.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid1.OptionsPrint.PrintUnusedFilterFields = False
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(1223.0!, 448.9584!)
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
        Me.fieldAmount1.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldAmount1.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.fieldAmount1.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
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
        Me.fieldLocalAmount1.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldLocalAmount1.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.fieldLocalAmount1.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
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
        Me.fieldAccount1.AreaIndex = 0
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
        Me.fieldfund1.Caption = "الموازنة"
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 191.6667!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'DataSet_DBDetail2
        '
        Me.DataSet_DBDetail2.DataSetName = "DataSet_DBDetail"
        Me.DataSet_DBDetail2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        DynamicListLookUpSettings1.DataAdapter = Me.BankAccountParameterTATableAdapter1
        DynamicListLookUpSettings1.DataMember = "BankAccountParameterTA"
        DynamicListLookUpSettings1.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings1.DisplayMember = "nativename"
        DynamicListLookUpSettings1.ValueMember = "serialno"
        Me.BankAccount.LookUpSettings = DynamicListLookUpSettings1
        Me.BankAccount.Name = "BankAccount"
        Me.BankAccount.Type = GetType(Integer)
        Me.BankAccount.ValueInfo = "0"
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
        DynamicListLookUpSettings2.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings2.DataMember = "FundParameterTa"
        DynamicListLookUpSettings2.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings2.DisplayMember = "FundParameterTa.nativename"
        DynamicListLookUpSettings2.ValueMember = "FundParameterTa.serialno"
        Me.Fund.LookUpSettings = DynamicListLookUpSettings2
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
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1123.0!, 6.208336!)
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
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(335.4167!, 6.208336!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(158.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(517.5417!, 6.208336!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "أموال لإدارة موارد المؤسسات"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1, Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7})
        Me.ReportHeader.HeightF = 206.9999!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1223.0!, 94.875!)
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(400.0!, 100.0!)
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
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(1123.0!, 137.8333!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ": كما هي بتاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1123.0!, 160.8333!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = " :الحساب البنكي"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1123.0!, 183.9999!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(73.95825!, 23.0!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = ": الموازنة"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(893.8333!, 137.8333!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(893.8333!, 160.8333!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "XrLabel6"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(893.8333!, 183.8333!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(229.1666!, 23.0!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "XrLabel7"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'BankBalanceReport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.PageFooter, Me.ReportHeader})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.CalculatedField1})
        Me.DataAdapter = Me.SP_BankBalance_ReportTableAdapter1
        Me.DataMember = "SP_BankBalance_Report"
        Me.DataSource = Me.DataSet_DBDetail1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(27, 18, 192, 100)
        Me.PageHeight = 929
        Me.PageWidth = 1268
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Extra
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.ToDate, Me.BankAccount, Me.Fund, Me.ShowAllAccounts, Me.ShowAllFunds, Me.ShowZeroBalance, Me.ShowLocalAmounts})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "14.2"
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet_DBDetail2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DataSet_DBDetail1 As FundAccountingSys.[Module].DataSet_DBDetail
    Friend WithEvents SP1_DataBaseDetailTableAdapter As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter
    Friend WithEvents SP_BankBalance_ReportTableAdapter1 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents SP_BankBalance_ReportTableAdapter2 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
    Friend WithEvents fieldBank1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLocalAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldBankName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencySign1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents DataSet_DBDetail2 As FundAccountingSys.[Module].DataSet_DBDetail
    Friend WithEvents fieldfund1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents CalculatedField1 As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents BankAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SP_BS_ReportTableAdapter1 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter
    Friend WithEvents BankAccountParameterTATableAdapter1 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.BankAccountParameterTATableAdapter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllAccounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllFunds As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowLocalAmounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FundParameterTaTableAdapter1 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter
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
End Class
