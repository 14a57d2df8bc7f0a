<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierBalanceReportOnPeriod
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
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
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings4 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings5 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings6 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings
        Dim DynamicListLookUpSettings7 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings
        Dim StaticListLookUpSettings1 As DevExpress.XtraReports.Parameters.StaticListLookUpSettings = New DevExpress.XtraReports.Parameters.StaticListLookUpSettings()
        DynamicListLookUpSettings6 = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        DynamicListLookUpSettings7 = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.SupplierAccountsParameterTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter()
        Me.DataSet_DBDetail1 = New FundAccountingSys.Module.DataSet_DBDetail()
        Me.FundParameterTaTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter()
        Me.SupplierCategoryparameterTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SupplierCategoryparameterTableAdapter()
        Me.CompanyTypeParameterTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.CompanyTypeParameterTableAdapter()
        Me.ParCurrencyTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.ParCurrencyTableAdapter()
        Me.SP_SupplierListTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierListTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_SupplierBalance_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter()
        Me.fieldSupplier1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmountBalance1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmountBalance1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldSupplierName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldNetAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldPrevAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfundName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.SP1_DataBaseDetailTableAdapter = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.FromFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToFund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierCategory = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierType = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllAccounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllFunds = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowLocalAmounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrControlStyle1 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.XrControlStyle2 = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.BalanceType = New DevExpress.XtraReports.Parameters.Parameter()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.Currency = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Parameter1 = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierAccountsParameterTableAdapter2 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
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
        Me.SP_SupplierBalance_Report_OnPeriodTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierBalance_Report_OnPeriodTableAdapter()
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'SupplierAccountsParameterTableAdapter1
        '
        Me.SupplierAccountsParameterTableAdapter1.ClearBeforeFill = True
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
        'SupplierCategoryparameterTableAdapter1
        '
        Me.SupplierCategoryparameterTableAdapter1.ClearBeforeFill = True
        '
        'CompanyTypeParameterTableAdapter1
        '
        Me.CompanyTypeParameterTableAdapter1.ClearBeforeFill = True
        '
        'ParCurrencyTableAdapter1
        '
        Me.ParCurrencyTableAdapter1.ClearBeforeFill = True
        '
        'SP_SupplierListTableAdapter1
        '
        Me.SP_SupplierListTableAdapter1.ClearBeforeFill = True
        '
        'Detail
        '
        Me.Detail.Expanded = False
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TopMargin
        '
        Me.TopMargin.HeightF = 0.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'BottomMargin
        '
        Me.BottomMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrLabel12, Me.XrPageInfo3, Me.XrPageInfo2, Me.XrLabel13})
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 4.999984!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(348.4167!, 0.0!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(158.125!, 23.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseForeColor = False
        Me.XrLabel12.Text = "XrLabel8"
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(169.25!, 0.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(12.99998!, 0.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrLabel13
        '
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(530.5416!, 0.0!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "نظام المثال للحسابات"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid1})
        Me.GroupHeader1.HeightF = 493.7501!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrPivotGrid1
        '
        Me.XrPivotGrid1.Appearance.CustomTotalCell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.CustomTotalCell.WordWrap = True
        Me.XrPivotGrid1.Appearance.FieldHeader.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGrid1.Appearance.FieldHeader.WordWrap = True
        Me.XrPivotGrid1.DataAdapter = Me.SP_SupplierBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid1.DataMember = "SP_SupplierBalance_Report_OnPeriod"
        Me.XrPivotGrid1.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldSupplier1, Me.fieldCurrencyID1, Me.fieldAmountBalance1, Me.fieldLocalAmountBalance1, Me.fieldSupplierName1, Me.fieldfund1, Me.fieldAccount1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldNetAmount, Me.fieldPrevAmount, Me.fieldfundName})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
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
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(1059.0!, 448.9584!)
        '
        'SP_SupplierBalance_ReportTableAdapter1
        '
        Me.SP_SupplierBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'fieldSupplier1
        '
        Me.fieldSupplier1.AreaIndex = 0
        Me.fieldSupplier1.Caption = "الذمة"
        Me.fieldSupplier1.FieldName = "Supplier"
        Me.fieldSupplier1.Name = "fieldSupplier1"
        '
        'fieldCurrencyID1
        '
        Me.fieldCurrencyID1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencyID1.AreaIndex = 1
        Me.fieldCurrencyID1.Caption = "العملة"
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
        Me.fieldAmountBalance1.Width = 90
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
        Me.fieldLocalAmountBalance1.RunningTotal = True
        Me.fieldLocalAmountBalance1.TotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.TotalValueFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.ValueFormat.FormatString = "n2"
        Me.fieldLocalAmountBalance1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmountBalance1.Width = 90
        '
        'fieldSupplierName1
        '
        Me.fieldSupplierName1.Appearance.Cell.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.fieldSupplierName1.Appearance.Cell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.fieldSupplierName1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldSupplierName1.AreaIndex = 2
        Me.fieldSupplierName1.Caption = "الذمة"
        Me.fieldSupplierName1.FieldName = "SupplierName"
        Me.fieldSupplierName1.Name = "fieldSupplierName1"
        Me.fieldSupplierName1.RowValueLineCount = 2
        Me.fieldSupplierName1.Width = 230
        '
        'fieldfund1
        '
        Me.fieldfund1.Appearance.Cell.WordWrap = True
        Me.fieldfund1.AreaIndex = 2
        Me.fieldfund1.Caption = "الموازنة ID"
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
        '
        'fieldAccount1
        '
        Me.fieldAccount1.Appearance.Cell.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.fieldAccount1.Appearance.Cell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.fieldAccount1.Appearance.Cell.WordWrap = True
        Me.fieldAccount1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccount1.AreaIndex = 1
        Me.fieldAccount1.Caption = "الحساب"
        Me.fieldAccount1.FieldName = "Account"
        Me.fieldAccount1.Name = "fieldAccount1"
        Me.fieldAccount1.RowValueLineCount = 2
        Me.fieldAccount1.UnboundFieldName = "fieldAccount1"
        Me.fieldAccount1.Width = 130
        '
        'fieldCurrencyName1
        '
        Me.fieldCurrencyName1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencyName1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldCurrencyName1.AreaIndex = 0
        Me.fieldCurrencyName1.Caption = "العملة"
        Me.fieldCurrencyName1.FieldName = "CurrencyName"
        Me.fieldCurrencyName1.Name = "fieldCurrencyName1"
        Me.fieldCurrencyName1.Width = 160
        '
        'fieldCurrencySign1
        '
        Me.fieldCurrencySign1.Appearance.Cell.WordWrap = True
        Me.fieldCurrencySign1.AreaIndex = 3
        Me.fieldCurrencySign1.Caption = "شعار العملة"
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
        'fieldfundName
        '
        Me.fieldfundName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldfundName.AreaIndex = 0
        Me.fieldfundName.Caption = "الموازنة"
        Me.fieldfundName.FieldName = "fundName"
        Me.fieldfundName.Name = "fieldfundName"
        '
        'SP1_DataBaseDetailTableAdapter
        '
        Me.SP1_DataBaseDetailTableAdapter.ClearBeforeFill = True
        '
        'ToDate
        '
        Me.ToDate.Description = "الى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'SupplierAccount
        '
        Me.SupplierAccount.Description = "حساب الذمة"
        DynamicListLookUpSettings1.DataAdapter = Me.SupplierAccountsParameterTableAdapter1
        DynamicListLookUpSettings1.DataMember = "SupplierAccountsParameter"
        DynamicListLookUpSettings1.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings1.DisplayMember = "SupplierAccountName"
        DynamicListLookUpSettings1.ValueMember = "SerialNo"
        Me.SupplierAccount.LookUpSettings = DynamicListLookUpSettings1
        Me.SupplierAccount.Name = "SupplierAccount"
        Me.SupplierAccount.Type = GetType(Integer)
        Me.SupplierAccount.ValueInfo = "0"
        '
        'FromFund
        '
        Me.FromFund.Description = "من موازنة"
        DynamicListLookUpSettings2.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings2.DataMember = "FundParameterTa"
        DynamicListLookUpSettings2.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings2.DisplayMember = "FundName"
        DynamicListLookUpSettings2.ValueMember = "serialno"
        Me.FromFund.LookUpSettings = DynamicListLookUpSettings2
        Me.FromFund.Name = "FromFund"
        Me.FromFund.Type = GetType(Integer)
        Me.FromFund.ValueInfo = "0"
        '
        'ToFund
        '
        Me.ToFund.Description = "إلى موازنة"
        DynamicListLookUpSettings3.DataAdapter = Me.FundParameterTaTableAdapter1
        DynamicListLookUpSettings3.DataMember = "FundParameterTa"
        DynamicListLookUpSettings3.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings3.DisplayMember = "FundName"
        DynamicListLookUpSettings3.ValueMember = "serialno"
        Me.ToFund.LookUpSettings = DynamicListLookUpSettings3
        Me.ToFund.Name = "ToFund"
        Me.ToFund.Type = GetType(Integer)
        Me.ToFund.ValueInfo = "0"
        '
        'SupplierCategory
        '
        Me.SupplierCategory.Description = "تصنيف الذمة"
        DynamicListLookUpSettings4.DataAdapter = Me.SupplierCategoryparameterTableAdapter1
        DynamicListLookUpSettings4.DataMember = "SupplierCategoryparameter"
        DynamicListLookUpSettings4.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings4.DisplayMember = "CategoryName"
        DynamicListLookUpSettings4.ValueMember = "SERIALNO"
        Me.SupplierCategory.LookUpSettings = DynamicListLookUpSettings4
        Me.SupplierCategory.Name = "SupplierCategory"
        Me.SupplierCategory.Type = GetType(Integer)
        Me.SupplierCategory.ValueInfo = "0"
        '
        'SupplierType
        '
        Me.SupplierType.Description = "نوع الذمة"
        DynamicListLookUpSettings5.DataAdapter = Me.CompanyTypeParameterTableAdapter1
        DynamicListLookUpSettings5.DataMember = "CompanyTypeParameter"
        DynamicListLookUpSettings5.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings5.DisplayMember = "SupplierTypeName"
        DynamicListLookUpSettings5.ValueMember = "SERIALNO"
        Me.SupplierType.LookUpSettings = DynamicListLookUpSettings5
        Me.SupplierType.Name = "SupplierType"
        Me.SupplierType.Type = GetType(Integer)
        Me.SupplierType.ValueInfo = "0"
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
        Me.ShowAllFunds.Description = "إظهار جمع الموازنات"
        Me.ShowAllFunds.Name = "ShowAllFunds"
        Me.ShowAllFunds.Type = GetType(Boolean)
        Me.ShowAllFunds.ValueInfo = "False"
        '
        'ShowZeroBalance
        '
        Me.ShowZeroBalance.Description = "إظهار الارصدة الصفرية"
        Me.ShowZeroBalance.Name = "ShowZeroBalance"
        Me.ShowZeroBalance.Type = GetType(Boolean)
        Me.ShowZeroBalance.ValueInfo = "False"
        '
        'ShowLocalAmounts
        '
        Me.ShowLocalAmounts.Description = "اظهار المبلغ المعادل"
        Me.ShowLocalAmounts.Name = "ShowLocalAmounts"
        Me.ShowLocalAmounts.Type = GetType(Boolean)
        Me.ShowLocalAmounts.ValueInfo = "False"
        Me.ShowLocalAmounts.Visible = False
        '
        'XrSubreport1
        '
        Me.XrSubreport1.CanShrink = True
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1059.0!, 108.4167!)
        '
        'XrLabel11
        '
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(596.7041!, 211.4212!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(357.2919!, 23.0!)
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = "XrLabel11"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel10
        '
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 211.4212!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = " : الحساب"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(596.704!, 257.4212!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(357.2918!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "XrLabel9"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel8
        '
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(596.704!, 234.4212!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(357.2918!, 23.0!)
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "XrLabel8"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(345.6625!, 188.4212!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(608.3336!, 23.0!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "ToFund From F"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(596.7041!, 142.4213!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(357.2917!, 23.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "XrLabel6"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 257.4212!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = " : فئة الذمة"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 234.4212!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = " : نوع الذمة "
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 188.4212!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = " : الموازنة "
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 142.4213!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ": من تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 16.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 116.2129!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(1059.0!, 26.20834!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "تقرير أرصدة الذمم بكافة العملات"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrControlStyle1
        '
        Me.XrControlStyle1.Name = "XrControlStyle1"
        Me.XrControlStyle1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrControlStyle2
        '
        Me.XrControlStyle2.Name = "XrControlStyle2"
        Me.XrControlStyle2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'BalanceType
        '
        Me.BalanceType.Description = "نوع الرصيد"
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(0, Short), "ذمم مدينة ودائنة"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(1, Short), "ذمم مدينة"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue(CType(2, Short), "ذمم دائنة"))
        Me.BalanceType.LookUpSettings = StaticListLookUpSettings1
        Me.BalanceType.Name = "BalanceType"
        Me.BalanceType.Type = GetType(Short)
        Me.BalanceType.ValueInfo = "0"
        '
        'PageFooter
        '
        Me.PageFooter.Expanded = False
        Me.PageFooter.Name = "PageFooter"
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel16, Me.XrLabel17, Me.XrLabel15, Me.XrLabel14, Me.XrSubreport1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel9, Me.XrLabel10, Me.XrLabel11, Me.XrLabel1})
        Me.ReportHeader.HeightF = 310.9905!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel16
        '
        Me.XrLabel16.LocationFloat = New DevExpress.Utils.PointFloat(596.704!, 165.4213!)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.SizeF = New System.Drawing.SizeF(357.2917!, 23.0!)
        Me.XrLabel16.StylePriority.UseTextAlignment = False
        Me.XrLabel16.Text = "XrLabel6"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel17
        '
        Me.XrLabel17.LocationFloat = New DevExpress.Utils.PointFloat(953.9961!, 165.4213!)
        Me.XrLabel17.Name = "XrLabel17"
        Me.XrLabel17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel17.SizeF = New System.Drawing.SizeF(92.58301!, 23.0!)
        Me.XrLabel17.StylePriority.UseTextAlignment = False
        Me.XrLabel17.Text = ": الى تاريخ"
        Me.XrLabel17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel15
        '
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(642.5373!, 280.4211!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(311.4584!, 23.00002!)
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "XrLabel15"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel14
        '
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(953.9962!, 280.4211!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(92.58325!, 22.0417!)
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = ": العملة"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'Currency
        '
        Me.Currency.Description = "العملة"
        DynamicListLookUpSettings6.DataAdapter = Me.ParCurrencyTableAdapter1
        DynamicListLookUpSettings6.DataMember = "ParCurrency"
        DynamicListLookUpSettings6.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings6.DisplayMember = "NativeName"
        DynamicListLookUpSettings6.ValueMember = "SerialNo"
        Me.Currency.LookUpSettings = DynamicListLookUpSettings6
        Me.Currency.Name = "Currency"
        Me.Currency.Type = GetType(Integer)
        Me.Currency.ValueInfo = "0"
        '
        'Parameter1
        '
        Me.Parameter1.Description = "الذمة"
        DynamicListLookUpSettings7.DataAdapter = Me.SP_SupplierListTableAdapter1
        DynamicListLookUpSettings7.DataMember = "SP_SupplierList"
        DynamicListLookUpSettings7.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings7.DisplayMember = "FundName"
        DynamicListLookUpSettings7.ValueMember = "SerialNo"
        Me.Parameter1.LookUpSettings = DynamicListLookUpSettings7
        Me.Parameter1.Name = "Parameter1"
        Me.Parameter1.Type = GetType(Integer)
        Me.Parameter1.ValueInfo = "0"
        '
        'SupplierAccountsParameterTableAdapter2
        '
        Me.SupplierAccountsParameterTableAdapter2.ClearBeforeFill = True
        '
        'FromDate
        '
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        '
        'GroupFund
        '
        Me.GroupFund.Description = "فرز الموازنات"
        Me.GroupFund.Name = "GroupFund"
        Me.GroupFund.Type = GetType(Boolean)
        Me.GroupFund.ValueInfo = "False"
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
        Me.XrPivotGrid2.DataAdapter = Me.SP_SupplierBalance_Report_OnPeriodTableAdapter1
        Me.XrPivotGrid2.DataMember = "SP_SupplierBalance_Report_OnPeriod"
        Me.XrPivotGrid2.DataSource = Me.DataSet_DBDetail1
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.XrPivotGridField11})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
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
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(1059.0!, 448.9584!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.AreaIndex = 0
        Me.XrPivotGridField1.Caption = "الذمة"
        Me.XrPivotGridField1.FieldName = "Supplier"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField2.AreaIndex = 1
        Me.XrPivotGridField2.Caption = "العملة"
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
        Me.XrPivotGridField3.Width = 90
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
        Me.XrPivotGridField4.RunningTotal = True
        Me.XrPivotGridField4.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.TotalValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.Width = 90
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.Appearance.Cell.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGridField5.Appearance.Cell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGridField5.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField5.AreaIndex = 1
        Me.XrPivotGridField5.Caption = "الذمة"
        Me.XrPivotGridField5.FieldName = "SupplierName"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        Me.XrPivotGridField5.RowValueLineCount = 2
        Me.XrPivotGridField5.Width = 230
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField6.AreaIndex = 2
        Me.XrPivotGridField6.Caption = "الموازنة"
        Me.XrPivotGridField6.FieldName = "fund"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.Appearance.Cell.TextHorizontalAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.XrPivotGridField7.Appearance.Cell.TextVerticalAlignment = DevExpress.Utils.VertAlignment.Center
        Me.XrPivotGridField7.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField7.AreaIndex = 0
        Me.XrPivotGridField7.Caption = "الحساب"
        Me.XrPivotGridField7.FieldName = "Account"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        Me.XrPivotGridField7.RowValueLineCount = 2
        Me.XrPivotGridField7.UnboundFieldName = "fieldAccount1"
        Me.XrPivotGridField7.Width = 130
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField8.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField8.AreaIndex = 0
        Me.XrPivotGridField8.Caption = "العملة"
        Me.XrPivotGridField8.FieldName = "CurrencyName"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        Me.XrPivotGridField8.Width = 160
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.Appearance.Cell.WordWrap = True
        Me.XrPivotGridField9.AreaIndex = 3
        Me.XrPivotGridField9.Caption = "شعار العملة"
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
        'SP_SupplierBalance_Report_OnPeriodTableAdapter1
        '
        Me.SP_SupplierBalance_Report_OnPeriodTableAdapter1.ClearBeforeFill = True
        '
        'SupplierBalanceReportOnPeriod
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.PageFooter, Me.ReportHeader, Me.GroupHeader2})
        Me.DataAdapter = Me.SP_SupplierBalance_Report_OnPeriodTableAdapter1
        Me.DataMember = "SP_SupplierBalance_Report_OnPeriod"
        Me.DataSource = Me.DataSet_DBDetail1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 0, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.BalanceType, Me.SupplierAccount, Me.FromFund, Me.ToFund, Me.SupplierCategory, Me.SupplierType, Me.ShowAllAccounts, Me.ShowAllFunds, Me.GroupFund, Me.ShowZeroBalance, Me.ShowLocalAmounts, Me.Currency, Me.Parameter1})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.XrControlStyle1, Me.XrControlStyle2})
        Me.Version = "13.2"
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents fieldCurrencyID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencySign1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldfund1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents DataSet_DBDetail1 As DataSet_DBDetail
    Friend WithEvents SP1_DataBaseDetailTableAdapter As DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter
    Friend WithEvents SP_SupplierBalance_ReportTableAdapter1 As DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FromFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierCategory As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierType As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllAccounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierAccountsParameterTableAdapter1 As DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter
    Friend WithEvents FundParameterTaTableAdapter1 As DataSet_DBDetailTableAdapters.FundParameterTaTableAdapter
    Friend WithEvents CompanyTypeParameterTableAdapter1 As DataSet_DBDetailTableAdapters.CompanyTypeParameterTableAdapter
    Friend WithEvents SupplierCategoryparameterTableAdapter1 As DataSet_DBDetailTableAdapters.SupplierCategoryparameterTableAdapter
    Friend WithEvents ShowAllFunds As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowLocalAmounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldSupplier1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmountBalance1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLocalAmountBalance1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldSupplierName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrControlStyle1 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents XrControlStyle2 As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents BalanceType As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents Currency As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ParCurrencyTableAdapter1 As DataSet_DBDetailTableAdapters.ParCurrencyTableAdapter
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents SP_SupplierListTableAdapter1 As DataSet_DBDetailTableAdapters.SP_SupplierListTableAdapter
    Friend WithEvents Parameter1 As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierAccountsParameterTableAdapter2 As DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldNetAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldPrevAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrLabel16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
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
    Friend WithEvents fieldfundName As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents SP_SupplierBalance_Report_OnPeriodTableAdapter1 As DataSet_DBDetailTableAdapters.SP_SupplierBalance_Report_OnPeriodTableAdapter
End Class
