<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashBoxBalanceOnPeriod
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Required by the XtraReport Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the DevExpress Visual Component or XtraReports Designer
    'It can be modified using the Visual Component or XtraReports Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the DevExpress Visual Component or XtraReports Designer
    'It can be modified using the Visual Component or XtraReports Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.CashBoxAccountParameterTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.CashBoxAccountParameterTableAdapter()
        Me.DataSet_DBDetail1 = New FundAccountingSys.Module.DataSet_DBDetail()
        Me.FundParameterTaTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_CashBoxBalance_Report_OnPeriodTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_CashBoxBalance_Report_OnPeriodTableAdapter()
        Me.fieldCashBox1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmountBalance1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmountBalance1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCashBoxName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldNetAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldPrevAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldFundName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.SP1_DataBaseDetailTableAdapter = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter()
        Me.SP_CashBoxBalance_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.CashBoxAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FromFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllAccounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllFunds = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowLocalAmounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo4 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo5 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo6 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.GroupFund = New DevExpress.XtraReports.Parameters.Parameter()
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
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'CashBoxAccountParameterTableAdapter1
        '
        Me.CashBoxAccountParameterTableAdapter1.ClearBeforeFill = True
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
        Me.Detail.HeightF = 448.9584!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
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
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid1})
        Me.GroupHeader1.HeightF = 460.4168!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrPivotGrid1
        '
        Me.XrPivotGrid1.Appearance.CustomTotalCell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.CustomTotalCell.WordWrap = True
        Me.XrPivotGrid1.Appearance.FieldHeader.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.WordWrap = True
        Me.XrPivotGrid1.Appearance.FieldValueGrandTotal.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGrid1.Appearance.FieldValueTotal.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGrid1.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid1.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGrid1.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid1.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGrid1.DataAdapter = Me.SP_CashBoxBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid1.DataMember = "SP_CashBoxBalance_Report_OnPeriod"
        Me.XrPivotGrid1.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldCashBox1, Me.fieldCurrencyID1, Me.fieldAmountBalance1, Me.fieldLocalAmountBalance1, Me.fieldCashBoxName1, Me.fieldfund1, Me.fieldAccount1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldNetAmount, Me.fieldPrevAmount, Me.fieldFundName})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(3.000005!, 0.0!)
        Me.XrPivotGrid1.Name = "XrPivotGrid1"
        Me.XrPivotGrid1.OptionsDataField.RowValueLineCount = 2
        Me.XrPivotGrid1.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid1.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid1.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid1.OptionsPrint.PrintUnusedFilterFields = False
        Me.XrPivotGrid1.OptionsView.ShowGrandTotalsForSingleValues = True
        Me.XrPivotGrid1.OptionsView.ShowTotalsForSingleValues = True
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(1134.0!, 460.4168!)
        '
        'SP_CashBoxBalance_Report_OnPeriodTableAdapter1
        '
        Me.SP_CashBoxBalance_Report_OnPeriodTableAdapter1.ClearBeforeFill = True
        '
        'fieldCashBox1
        '
        Me.fieldCashBox1.AreaIndex = 0
        Me.fieldCashBox1.Caption = "صندوق النقد"
        Me.fieldCashBox1.FieldName = "CashBox"
        Me.fieldCashBox1.Name = "fieldCashBox1"
        '
        'fieldCurrencyID1
        '
        Me.fieldCurrencyID1.AreaIndex = 1
        Me.fieldCurrencyID1.Caption = "Currency ID"
        Me.fieldCurrencyID1.FieldName = "CurrencyID"
        Me.fieldCurrencyID1.Name = "fieldCurrencyID1"
        '
        'fieldAmountBalance1
        '
        Me.fieldAmountBalance1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldAmountBalance1.AreaIndex = 0
        Me.fieldAmountBalance1.Caption = "المبلغ"
        Me.fieldAmountBalance1.CellFormat.FormatString = "n2"
        Me.fieldAmountBalance1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmountBalance1.FieldName = "AmountBalance"
        Me.fieldAmountBalance1.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldAmountBalance1.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmountBalance1.Name = "fieldAmountBalance1"
        Me.fieldAmountBalance1.Options.ShowGrandTotal = False
        Me.fieldAmountBalance1.RowValueLineCount = 2
        Me.fieldAmountBalance1.TotalCellFormat.FormatString = "n2"
        Me.fieldAmountBalance1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmountBalance1.TotalValueFormat.FormatString = "n2"
        Me.fieldAmountBalance1.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmountBalance1.ValueFormat.FormatString = "n2"
        Me.fieldAmountBalance1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldLocalAmountBalance1
        '
        Me.fieldLocalAmountBalance1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldLocalAmountBalance1.AreaIndex = 1
        Me.fieldLocalAmountBalance1.Caption = "المبلغ المعادل"
        Me.fieldLocalAmountBalance1.CellFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.FieldName = "LocalAmountBalance"
        Me.fieldLocalAmountBalance1.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.Name = "fieldLocalAmountBalance1"
        Me.fieldLocalAmountBalance1.RowValueLineCount = 2
        Me.fieldLocalAmountBalance1.TotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.TotalValueFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.ValueFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldCashBoxName1
        '
        Me.fieldCashBoxName1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldCashBoxName1.AreaIndex = 2
        Me.fieldCashBoxName1.Caption = "صندوق النقد"
        Me.fieldCashBoxName1.FieldName = "CashBoxName"
        Me.fieldCashBoxName1.Name = "fieldCashBoxName1"
        Me.fieldCashBoxName1.RowValueLineCount = 2
        Me.fieldCashBoxName1.Width = 190
        '
        'fieldfund1
        '
        Me.fieldfund1.AreaIndex = 2
        Me.fieldfund1.Caption = "الموازنة ID"
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
        '
        'fieldAccount1
        '
        Me.fieldAccount1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccount1.AreaIndex = 1
        Me.fieldAccount1.Caption = "الحساب"
        Me.fieldAccount1.FieldName = "Account"
        Me.fieldAccount1.Name = "fieldAccount1"
        Me.fieldAccount1.Width = 190
        '
        'fieldCurrencyName1
        '
        Me.fieldCurrencyName1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldCurrencyName1.AreaIndex = 0
        Me.fieldCurrencyName1.Caption = "العملة"
        Me.fieldCurrencyName1.FieldName = "CurrencyName"
        Me.fieldCurrencyName1.Name = "fieldCurrencyName1"
        '
        'fieldCurrencySign1
        '
        Me.fieldCurrencySign1.AreaIndex = 3
        Me.fieldCurrencySign1.Caption = "رمز العملة"
        Me.fieldCurrencySign1.FieldName = "CurrencySign"
        Me.fieldCurrencySign1.Name = "fieldCurrencySign1"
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
        Me.fieldNetAmount.RowValueLineCount = 2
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
        Me.fieldPrevAmount.RowValueLineCount = 2
        '
        'fieldFundName
        '
        Me.fieldFundName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldFundName.AreaIndex = 0
        Me.fieldFundName.Caption = "الموازنة"
        Me.fieldFundName.FieldName = "FundName"
        Me.fieldFundName.Name = "fieldFundName"
        Me.fieldFundName.RowValueLineCount = 2
        Me.fieldFundName.Width = 150
        '
        'SP1_DataBaseDetailTableAdapter
        '
        Me.SP1_DataBaseDetailTableAdapter.ClearBeforeFill = True
        '
        'SP_CashBoxBalance_ReportTableAdapter1
        '
        Me.SP_CashBoxBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'ToDate
        '
        Me.ToDate.Description = "إلى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'CashBoxAccount
        '
        Me.CashBoxAccount.Description = "صندوق النقد"
        DynamicListLookUpSettings3.DataAdapter = Me.CashBoxAccountParameterTableAdapter1
        DynamicListLookUpSettings3.DataMember = "CashBoxAccountParameter"
        DynamicListLookUpSettings3.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings3.DisplayMember = "CashBoxName"
        DynamicListLookUpSettings3.ValueMember = "serialno"
        Me.CashBoxAccount.LookUpSettings = DynamicListLookUpSettings3
        Me.CashBoxAccount.Name = "CashBoxAccount"
        '
        'FromFund
        '
        Me.FromFund.Description = "من موازنة"
        DynamicListLookUpSettings1.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings1.DataMember = "FundParameterTa"
        DynamicListLookUpSettings1.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings1.DisplayMember = "FundName"
        DynamicListLookUpSettings1.ValueMember = "serialno"
        Me.FromFund.LookUpSettings = DynamicListLookUpSettings1
        Me.FromFund.Name = "FromFund"
        Me.FromFund.Type = GetType(Integer)
        Me.FromFund.ValueInfo = "0"
        '
        'ToFund
        '
        Me.ToFund.Description = "إلى موازنة"
        DynamicListLookUpSettings2.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings2.DataMember = "FundParameterTa"
        DynamicListLookUpSettings2.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings2.DisplayMember = "FundName"
        DynamicListLookUpSettings2.ValueMember = "serialno"
        Me.ToFund.LookUpSettings = DynamicListLookUpSettings2
        Me.ToFund.Name = "ToFund"
        Me.ToFund.Type = GetType(Integer)
        Me.ToFund.ValueInfo = "0"
        '
        'ShowAllAccounts
        '
        Me.ShowAllAccounts.Description = "جميع الحسابات"
        Me.ShowAllAccounts.Name = "ShowAllAccounts"
        Me.ShowAllAccounts.Type = GetType(Boolean)
        Me.ShowAllAccounts.ValueInfo = "False"
        '
        'ShowAllFunds
        '
        Me.ShowAllFunds.Description = "جميع الموازنات"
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
        'ReportFooter
        '
        Me.ReportFooter.Expanded = False
        Me.ReportFooter.HeightF = 53.125!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo4, Me.XrPageInfo5, Me.XrPageInfo6, Me.XrLabel4, Me.XrLabel5})
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo4
        '
        Me.XrPageInfo4.LocationFloat = New DevExpress.Utils.PointFloat(1037.0!, 9.99998!)
        Me.XrPageInfo4.Name = "XrPageInfo4"
        Me.XrPageInfo4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo4.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo4.StylePriority.UseTextAlignment = False
        Me.XrPageInfo4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrPageInfo5
        '
        Me.XrPageInfo5.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo5.LocationFloat = New DevExpress.Utils.PointFloat(14.00006!, 2.0!)
        Me.XrPageInfo5.Name = "XrPageInfo5"
        Me.XrPageInfo5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo5.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo5.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrPageInfo6
        '
        Me.XrPageInfo6.LocationFloat = New DevExpress.Utils.PointFloat(170.2501!, 2.0!)
        Me.XrPageInfo6.Name = "XrPageInfo6"
        Me.XrPageInfo6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo6.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo6.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrLabel4
        '
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(349.4167!, 2.0!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(158.125!, 23.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.Text = "XrLabel8"
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(531.5417!, 2.0!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "أموال لإدارة موارد المؤسسات"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel9, Me.XrLabel11, Me.XrLabel10, Me.XrLabel7, Me.XrLabel6, Me.XrLabel3, Me.XrLabel2, Me.XrLabel1, Me.XrSubreport1, Me.XrLabel8})
        Me.ReportHeader.HeightF = 248.7917!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(640.6249!, 173.6251!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(395.3751!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "XrLabel6"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(640.6249!, 219.625!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(395.3751!, 22.99998!)
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "XrLabel11"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(1037.0!, 219.7917!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = " : الحساب"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(389.5833!, 196.625!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(646.4167!, 23.00002!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "ToFund From F"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(640.6249!, 150.6251!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(395.3751!, 23.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "XrLabel6"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1037.0!, 196.625!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = " : الموازنة "
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(1037.0!, 150.6251!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ": من تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.4999968!, 122.4167!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(1146.5!, 28.20835!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "تقرير أرصدة الصناديق النقدية بكافة العملات"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.4999968!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1136.5!, 108.4167!)
        '
        'XrLabel8
        '
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(1037.0!, 173.625!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = ": الى تاريخ"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'FromDate
        '
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        '
        'GroupFooter1
        '
        Me.GroupFooter1.HeightF = 3.125!
        Me.GroupFooter1.Name = "GroupFooter1"
        Me.GroupFooter1.PageBreak = DevExpress.XtraReports.UI.PageBreak.AfterBand
        '
        'GroupFund
        '
        Me.GroupFund.Description = "فرز الموازنات"
        Me.GroupFund.Name = "GroupFund"
        Me.GroupFund.Type = GetType(Boolean)
        Me.GroupFund.ValueInfo = "True"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid2})
        Me.GroupHeader2.HeightF = 460.4168!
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
        Me.XrPivotGrid2.Appearance.FieldValueGrandTotal.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGrid2.Appearance.FieldValueTotal.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGrid2.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid2.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.XrPivotGrid2.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid2.Appearance.TotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.XrPivotGrid2.DataAdapter = Me.SP_CashBoxBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid2.DataMember = "SP_CashBoxBalance_Report_OnPeriod"
        Me.XrPivotGrid2.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.XrPivotGridField11, Me.XrPivotGridField12})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(12.5!, 0.0!)
        Me.XrPivotGrid2.Name = "XrPivotGrid2"
        Me.XrPivotGrid2.OptionsDataField.RowValueLineCount = 2
        Me.XrPivotGrid2.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid2.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid2.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid2.OptionsPrint.PrintUnusedFilterFields = False
        Me.XrPivotGrid2.OptionsView.ShowGrandTotalsForSingleValues = True
        Me.XrPivotGrid2.OptionsView.ShowTotalsForSingleValues = True
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(1134.0!, 460.4168!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.AreaIndex = 0
        Me.XrPivotGridField1.Caption = "صندوق النقد"
        Me.XrPivotGridField1.FieldName = "CashBox"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.AreaIndex = 1
        Me.XrPivotGridField2.Caption = "Currency ID"
        Me.XrPivotGridField2.FieldName = "CurrencyID"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField3.AreaIndex = 0
        Me.XrPivotGridField3.Caption = "المبلغ"
        Me.XrPivotGridField3.CellFormat.FormatString = "n2"
        Me.XrPivotGridField3.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.FieldName = "AmountBalance"
        Me.XrPivotGridField3.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField3.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        Me.XrPivotGridField3.Options.ShowGrandTotal = False
        Me.XrPivotGridField3.RowValueLineCount = 2
        Me.XrPivotGridField3.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField3.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.TotalValueFormat.FormatString = "n2"
        Me.XrPivotGridField3.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField3.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField3.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField4
        '
        Me.XrPivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField4.AreaIndex = 1
        Me.XrPivotGridField4.Caption = "المبلغ المعادل"
        Me.XrPivotGridField4.CellFormat.FormatString = "n2"
        Me.XrPivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.FieldName = "LocalAmountBalance"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        Me.XrPivotGridField4.RowValueLineCount = 2
        Me.XrPivotGridField4.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.TotalValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField5.AreaIndex = 1
        Me.XrPivotGridField5.Caption = "صندوق النقد"
        Me.XrPivotGridField5.FieldName = "CashBoxName"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        Me.XrPivotGridField5.RowValueLineCount = 2
        Me.XrPivotGridField5.Width = 190
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.AreaIndex = 2
        Me.XrPivotGridField6.Caption = "الموازنة ID"
        Me.XrPivotGridField6.FieldName = "fund"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField7.AreaIndex = 0
        Me.XrPivotGridField7.Caption = "الحساب"
        Me.XrPivotGridField7.FieldName = "Account"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        Me.XrPivotGridField7.Width = 190
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField8.AreaIndex = 0
        Me.XrPivotGridField8.Caption = "العملة"
        Me.XrPivotGridField8.FieldName = "CurrencyName"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.AreaIndex = 3
        Me.XrPivotGridField9.Caption = "رمز العملة"
        Me.XrPivotGridField9.FieldName = "CurrencySign"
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
        Me.XrPivotGridField10.RowValueLineCount = 2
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
        Me.XrPivotGridField11.RowValueLineCount = 2
        '
        'XrPivotGridField12
        '
        Me.XrPivotGridField12.AreaIndex = 4
        Me.XrPivotGridField12.Caption = "الموازنة"
        Me.XrPivotGridField12.FieldName = "FundName"
        Me.XrPivotGridField12.Name = "XrPivotGridField12"
        Me.XrPivotGridField12.RowValueLineCount = 2
        Me.XrPivotGridField12.Width = 150
        '
        'CashBoxBalanceOnPeriod
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.ReportFooter, Me.PageFooter, Me.ReportHeader, Me.GroupFooter1, Me.GroupHeader2})
        Me.DataAdapter = Me.SP_CashBoxBalance_Report_OnPeriodTableAdapter1
        Me.DataMember = "SP_CashBoxBalance_Report_OnPeriod"
        Me.DataSource = Me.DataSet_DBDetail1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(22, 0, 100, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.CashBoxAccount, Me.FromFund, Me.ToFund, Me.ShowAllAccounts, Me.ShowAllFunds, Me.GroupFund, Me.ShowZeroBalance, Me.ShowLocalAmounts})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "13.2"
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents DataSet_DBDetail1 As DataSet_DBDetail
    Friend WithEvents SP1_DataBaseDetailTableAdapter As DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter
    Friend WithEvents CashBoxAccountParameterTableAdapter1 As DataSet_DBDetailTableAdapters.CashBoxAccountParameterTableAdapter
    Friend WithEvents FundParameterTaTableAdapter1 As DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter
    Friend WithEvents SP_CashBoxBalance_ReportTableAdapter1 As DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents CashBoxAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FromFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllAccounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllFunds As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowLocalAmounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldCashBox1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmountBalance1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLocalAmountBalance1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCashBoxName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldfund1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencySign1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo4 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo5 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo6 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldNetAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldPrevAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents fieldFundName As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents GroupFund As DevExpress.XtraReports.Parameters.Parameter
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
    Friend WithEvents SP_CashBoxBalance_Report_OnPeriodTableAdapter1 As DataSet_DBDetailTableAdapters.SP_CashBoxBalance_Report_OnPeriodTableAdapter
End Class
