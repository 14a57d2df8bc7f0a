Imports Microsoft.VisualBasic
Imports System
Partial Class OtherSubAccountBalanceReport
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

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.OtherSubAccountParameterTableAdapter1 = New FundAccountingSys.Module.OtherSubAccountDSTableAdapters.OtherSubAccountParameterTableAdapter()
        Me.OtherSubAccountDS2 = New FundAccountingSys.Module.OtherSubAccountDS()
        Me.FundParameterOtherSubAccountTableAdapter1 = New FundAccountingSys.Module.OtherSubAccountDSTableAdapters.FundParameterOtherSubAccountTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.SP_OtherSubAccountBalance_ReportTableAdapter = New FundAccountingSys.Module.OtherSubAccountDSTableAdapters.SP_OtherSubAccountBalance_ReportTableAdapter()
        Me.fieldAccountID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyID1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccountNo = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLocalAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.field2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldfund1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencyName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCurrencySign1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldSubAccountName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAccount = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.OtherSubAccountDS1 = New FundAccountingSys.Module.OtherSubAccountDS()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.OtherSubAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Fund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllAccounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowAllFunds = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowLocalAmounts = New DevExpress.XtraReports.Parameters.Parameter()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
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
        Me.fieldFundName = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.FundGroup = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SP_CashBoxBalance_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter()
        CType(Me.OtherSubAccountDS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtherSubAccountDS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'OtherSubAccountParameterTableAdapter1
        '
        Me.OtherSubAccountParameterTableAdapter1.ClearBeforeFill = True
        '
        'OtherSubAccountDS2
        '
        Me.OtherSubAccountDS2.DataSetName = "OtherSubAccountDS"
        Me.OtherSubAccountDS2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'FundParameterOtherSubAccountTableAdapter1
        '
        Me.FundParameterOtherSubAccountTableAdapter1.ClearBeforeFill = True
        '
        'Detail
        '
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
        Me.GroupHeader1.HeightF = 326.0417!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'XrPivotGrid1
        '
        Me.XrPivotGrid1.DataAdapter = Me.SP_OtherSubAccountBalance_ReportTableAdapter
        Me.XrPivotGrid1.DataMember = "SP_OtherSubAccountBalance_Report"
        Me.XrPivotGrid1.DataSource = Me.OtherSubAccountDS2
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldAccountID1, Me.fieldCurrencyID1, Me.fieldAccountNo, Me.fieldLocalAmount1, Me.field2, Me.fieldfund1, Me.fieldCurrencyName1, Me.fieldCurrencySign1, Me.fieldAmount, Me.fieldSubAccountName, Me.fieldAccount})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(12.0!, 0.0!)
        Me.XrPivotGrid1.Name = "XrPivotGrid1"
        Me.XrPivotGrid1.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid1.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid1.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(503.5417!, 326.0417!)
        '
        'SP_OtherSubAccountBalance_ReportTableAdapter
        '
        Me.SP_OtherSubAccountBalance_ReportTableAdapter.ClearBeforeFill = True
        '
        'fieldAccountID1
        '
        Me.fieldAccountID1.AreaIndex = 5
        Me.fieldAccountID1.FieldName = "AccountID"
        Me.fieldAccountID1.Name = "fieldAccountID1"
        '
        'fieldCurrencyID1
        '
        Me.fieldCurrencyID1.AreaIndex = 4
        Me.fieldCurrencyID1.FieldName = "CurrencyID"
        Me.fieldCurrencyID1.Name = "fieldCurrencyID1"
        '
        'fieldAccountNo
        '
        Me.fieldAccountNo.AreaIndex = 1
        Me.fieldAccountNo.Caption = "الرقم"
        Me.fieldAccountNo.FieldName = "AccountNo"
        Me.fieldAccountNo.Name = "fieldAccountNo"
        Me.fieldAccountNo.Width = 35
        '
        'fieldLocalAmount1
        '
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
        Me.fieldLocalAmount1.Name = "fieldLocalAmount1"
        Me.fieldLocalAmount1.TotalCellFormat.FormatString = "n2"
        Me.fieldLocalAmount1.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldLocalAmount1.ValueFormat.FormatString = "n2"
        Me.fieldLocalAmount1.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'field2
        '
        Me.field2.AreaIndex = 3
        Me.field2.FieldName = "AccountID"
        Me.field2.Name = "field2"
        '
        'fieldfund1
        '
        Me.fieldfund1.AreaIndex = 2
        Me.fieldfund1.FieldName = "fund"
        Me.fieldfund1.Name = "fieldfund1"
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
        Me.fieldCurrencySign1.AreaIndex = 0
        Me.fieldCurrencySign1.FieldName = "CurrencySign"
        Me.fieldCurrencySign1.Name = "fieldCurrencySign1"
        '
        'fieldAmount
        '
        Me.fieldAmount.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldAmount.Appearance.GrandTotalCell.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.fieldAmount.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fieldAmount.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldAmount.AreaIndex = 0
        Me.fieldAmount.Caption = "المبلغ"
        Me.fieldAmount.CellFormat.FormatString = "n2"
        Me.fieldAmount.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.FieldName = "Amount"
        Me.fieldAmount.GrandTotalCellFormat.FormatString = "n2"
        Me.fieldAmount.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.Name = "fieldAmount"
        Me.fieldAmount.Options.ShowGrandTotal = False
        Me.fieldAmount.Options.ShowTotals = False
        Me.fieldAmount.TotalCellFormat.FormatString = "n2"
        Me.fieldAmount.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.fieldAmount.ValueFormat.FormatString = "n2"
        Me.fieldAmount.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'fieldSubAccountName
        '
        Me.fieldSubAccountName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldSubAccountName.AreaIndex = 1
        Me.fieldSubAccountName.Caption = "الحساب الفرعي"
        Me.fieldSubAccountName.FieldName = "SubAccountName"
        Me.fieldSubAccountName.Name = "fieldSubAccountName"
        Me.fieldSubAccountName.Width = 160
        '
        'fieldAccount
        '
        Me.fieldAccount.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldAccount.AreaIndex = 0
        Me.fieldAccount.Caption = "الحساب"
        Me.fieldAccount.FieldName = "Account"
        Me.fieldAccount.Name = "fieldAccount"
        Me.fieldAccount.Width = 160
        '
        'OtherSubAccountDS1
        '
        Me.OtherSubAccountDS1.DataSetName = "OtherSubAccountDS"
        Me.OtherSubAccountDS1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ToDate
        '
        Me.ToDate.Description = "إلى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'OtherSubAccount
        '
        Me.OtherSubAccount.Description = "الحساب "
        DynamicListLookUpSettings1.DataAdapter = Me.OtherSubAccountParameterTableAdapter1
        DynamicListLookUpSettings1.DataMember = "OtherSubAccountParameter"
        DynamicListLookUpSettings1.DataSource = Me.OtherSubAccountDS2
        DynamicListLookUpSettings1.DisplayMember = "NativeName"
        DynamicListLookUpSettings1.ValueMember = "SerialNo"
        Me.OtherSubAccount.LookUpSettings = DynamicListLookUpSettings1
        Me.OtherSubAccount.Name = "OtherSubAccount"
        '
        'Fund
        '
        Me.Fund.Description = "الموازنة"
        DynamicListLookUpSettings2.DataAdapter = Me.FundParameterOtherSubAccountTableAdapter1
        DynamicListLookUpSettings2.DataMember = "FundParameterOtherSubAccount"
        DynamicListLookUpSettings2.DataSource = Me.OtherSubAccountDS2
        DynamicListLookUpSettings2.DisplayMember = "NativeName"
        DynamicListLookUpSettings2.ValueMember = "SerialNo"
        Me.Fund.LookUpSettings = DynamicListLookUpSettings2
        Me.Fund.Name = "Fund"
        Me.Fund.Type = GetType(Integer)
        Me.Fund.ValueInfo = "0"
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
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrPageInfo2, Me.XrPageInfo3, Me.XrLabel8, Me.XrLabel9})
        Me.PageFooter.HeightF = 50.0!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(1135.5!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(12.50006!, 0.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(168.7501!, 0.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(347.9167!, 0.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(158.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(530.0417!, 0.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "أموال لإدارة موارد المؤسسات"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrSubreport1})
        Me.ReportHeader.HeightF = 239.0834!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(9.99941!, 113.875!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(1228.0!, 45.91667!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "أرصدة حسابات فرعية أخرى"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(1180.292!, 170.0833!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(67.70837!, 23.0!)
        Me.XrLabel2.Text = ": إلى تاريخ"
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(1180.292!, 193.0834!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(67.70837!, 23.0!)
        Me.XrLabel3.Text = ": الحساب "
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(1180.292!, 216.0834!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(67.70837!, 23.0!)
        Me.XrLabel4.Text = ": الموازنة  "
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(844.8748!, 170.0833!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(335.4164!, 23.0!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(844.8748!, 193.0834!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(335.4164!, 23.0!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "XrLabel6"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(844.8746!, 216.0834!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(335.4164!, 23.0!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "XrLabel7"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(1243.0!, 108.4167!)
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid2})
        Me.GroupHeader2.HeightF = 326.0417!
        Me.GroupHeader2.Level = 1
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'XrPivotGrid2
        '
        Me.XrPivotGrid2.DataAdapter = Me.SP_OtherSubAccountBalance_ReportTableAdapter
        Me.XrPivotGrid2.DataMember = "SP_OtherSubAccountBalance_Report"
        Me.XrPivotGrid2.DataSource = Me.OtherSubAccountDS2
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.XrPivotGridField11, Me.fieldFundName})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(12.50006!, 0.0!)
        Me.XrPivotGrid2.Name = "XrPivotGrid2"
        Me.XrPivotGrid2.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid2.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid2.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid2.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(503.5417!, 326.0417!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.AreaIndex = 4
        Me.XrPivotGridField1.FieldName = "AccountID"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.AreaIndex = 3
        Me.XrPivotGridField2.FieldName = "CurrencyID"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.AreaIndex = 1
        Me.XrPivotGridField3.Caption = "الرقم"
        Me.XrPivotGridField3.FieldName = "AccountNo"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        Me.XrPivotGridField3.Width = 35
        '
        'XrPivotGridField4
        '
        Me.XrPivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField4.AreaIndex = 1
        Me.XrPivotGridField4.Caption = "المبلغ المعادل"
        Me.XrPivotGridField4.CellFormat.FormatString = "n2"
        Me.XrPivotGridField4.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.FieldName = "LocalAmount"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        Me.XrPivotGridField4.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField4.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField4.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField4.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.AreaIndex = 2
        Me.XrPivotGridField5.FieldName = "AccountID"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.AreaIndex = 5
        Me.XrPivotGridField6.FieldName = "fund"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField7.AreaIndex = 0
        Me.XrPivotGridField7.Caption = "العملة"
        Me.XrPivotGridField7.FieldName = "CurrencyName"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.AreaIndex = 0
        Me.XrPivotGridField8.FieldName = "CurrencySign"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField9.AreaIndex = 0
        Me.XrPivotGridField9.Caption = "المبلغ"
        Me.XrPivotGridField9.CellFormat.FormatString = "n2"
        Me.XrPivotGridField9.CellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField9.FieldName = "Amount"
        Me.XrPivotGridField9.GrandTotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField9.GrandTotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField9.Name = "XrPivotGridField9"
        Me.XrPivotGridField9.Options.ShowGrandTotal = False
        Me.XrPivotGridField9.Options.ShowTotals = False
        Me.XrPivotGridField9.TotalCellFormat.FormatString = "n2"
        Me.XrPivotGridField9.TotalCellFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.XrPivotGridField9.ValueFormat.FormatString = "n2"
        Me.XrPivotGridField9.ValueFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        '
        'XrPivotGridField10
        '
        Me.XrPivotGridField10.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField10.AreaIndex = 2
        Me.XrPivotGridField10.Caption = "الحساب الفرعي"
        Me.XrPivotGridField10.FieldName = "SubAccountName"
        Me.XrPivotGridField10.Name = "XrPivotGridField10"
        Me.XrPivotGridField10.Width = 160
        '
        'XrPivotGridField11
        '
        Me.XrPivotGridField11.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField11.AreaIndex = 1
        Me.XrPivotGridField11.Caption = "الحساب"
        Me.XrPivotGridField11.FieldName = "Account"
        Me.XrPivotGridField11.Name = "XrPivotGridField11"
        Me.XrPivotGridField11.Width = 160
        '
        'fieldFundName
        '
        Me.fieldFundName.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldFundName.AreaIndex = 0
        Me.fieldFundName.Caption = "الموازنة"
        Me.fieldFundName.FieldName = "FundName"
        Me.fieldFundName.Name = "fieldFundName"
        '
        'FundGroup
        '
        Me.FundGroup.Description = "تجميع حسب الموازنة"
        Me.FundGroup.Name = "FundGroup"
        Me.FundGroup.Type = GetType(Boolean)
        Me.FundGroup.ValueInfo = "False"
        '
        'SP_CashBoxBalance_ReportTableAdapter1
        '
        Me.SP_CashBoxBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'OtherSubAccountBalanceReport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.PageFooter, Me.ReportHeader, Me.GroupHeader2})
        Me.DataAdapter = Me.SP_OtherSubAccountBalance_ReportTableAdapter
        Me.DataMember = "SP_OtherSubAccountBalance_Report"
        Me.DataSource = Me.OtherSubAccountDS2
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(25, 26, 100, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1299
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Plus
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.ToDate, Me.OtherSubAccount, Me.Fund, Me.ShowAllAccounts, Me.ShowAllFunds, Me.ShowZeroBalance, Me.ShowLocalAmounts, Me.FundGroup})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "13.2"
        CType(Me.OtherSubAccountDS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtherSubAccountDS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents fieldAccountID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyID1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccountNo As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLocalAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents field2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldfund1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencyName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCurrencySign1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents OtherSubAccountDS1 As FundAccountingSys.Module.OtherSubAccountDS
    Friend WithEvents SP_OtherSubAccountBalance_ReportTableAdapter As FundAccountingSys.Module.OtherSubAccountDSTableAdapters.SP_OtherSubAccountBalance_ReportTableAdapter
    Friend WithEvents SP_CashBoxBalance_ReportTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter
    Friend WithEvents OtherSubAccountDS2 As FundAccountingSys.Module.OtherSubAccountDS
    Friend WithEvents FundParameterOtherSubAccountTableAdapter1 As FundAccountingSys.Module.OtherSubAccountDSTableAdapters.FundParameterOtherSubAccountTableAdapter
    Friend WithEvents OtherSubAccountParameterTableAdapter1 As FundAccountingSys.Module.OtherSubAccountDSTableAdapters.OtherSubAccountParameterTableAdapter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents OtherSubAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllAccounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowAllFunds As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowLocalAmounts As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldSubAccountName As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAccount As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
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
    Friend WithEvents FundGroup As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents fieldFundName As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
End Class
