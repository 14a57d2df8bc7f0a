Option Strict On
Option Explicit On


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SupplierBalanceReport_Light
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
    'It can be modified using the Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary3 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary4 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary5 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary6 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim StaticListLookUpSettings1 As DevExpress.XtraReports.Parameters.StaticListLookUpSettings = New DevExpress.XtraReports.Parameters.StaticListLookUpSettings()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings4 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.SupplierAccountsParameterTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter()
        Me.DataSet_DBDetail1 = New FundAccountingSys.Module.DataSet_DBDetail()
        Me.ParCurrencyTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.ParCurrencyTableAdapter()
        Me.SP_SupplierListTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierListTableAdapter()
        Me.FundParameterTableAdapter1 = New FundAccountingSys.Module.AssetBalanceDSTableAdapters.FundParameterTableAdapter()
        Me.topMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.AccountRefOid = New DevExpress.XtraReports.UI.CalculatedField()
        Me.tableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.table3 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Title = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.tableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.DataField = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.pageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ReportNamelabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.table6 = New DevExpress.XtraReports.UI.XRTable()
        Me.detailBand1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.table4 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.SupplierOidAccountOid_SerialNo = New DevExpress.XtraReports.UI.CalculatedField()
        Me.pageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.ReportTechNamelabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.SupplierOidAccountOid_Name = New DevExpress.XtraReports.UI.CalculatedField()
        Me.pageFooterBand1 = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.line1 = New DevExpress.XtraReports.UI.XRLine()
        Me.reportHeaderBand1 = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.SupplierLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.AccountLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.FundLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.CurrencyLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.bottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Balance = New DevExpress.XtraReports.UI.CalculatedField()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.BalanceLocal = New DevExpress.XtraReports.UI.CalculatedField()
        Me.PageInfo = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.FieldCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.SupplierOid = New DevExpress.XtraReports.UI.CalculatedField()
        Me.BalanceType = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierAccount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Currency = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SupplierNo = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Fund = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ShowZeroBalance = New DevExpress.XtraReports.Parameters.Parameter()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.SP1_DataBaseDetailTableAdapter = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter()
        Me.SP_SupplierBalance_ReportTableAdapter1 = New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter()
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'ParCurrencyTableAdapter1
        '
        Me.ParCurrencyTableAdapter1.ClearBeforeFill = True
        '
        'SP_SupplierListTableAdapter1
        '
        Me.SP_SupplierListTableAdapter1.ClearBeforeFill = True
        '
        'FundParameterTableAdapter1
        '
        Me.FundParameterTableAdapter1.ClearBeforeFill = True
        '
        'topMarginBand1
        '
        Me.topMarginBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1})
        Me.topMarginBand1.HeightF = 115.8333!
        Me.topMarginBand1.Name = "topMarginBand1"
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.4062176!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        '
        'AccountRefOid
        '
        Me.AccountRefOid.Expression = "[AccountRef.Oid]"
        Me.AccountRefOid.FieldType = DevExpress.XtraReports.UI.FieldType.[String]
        Me.AccountRefOid.Name = "AccountRefOid"
        '
        'tableCell13
        '
        Me.tableCell13.Name = "tableCell13"
        Me.tableCell13.Text = "الرصيد"
        Me.tableCell13.Weight = 0.4061055174924529R
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table3})
        Me.PageHeader.HeightF = 17.33335!
        Me.PageHeader.Name = "PageHeader"
        '
        'table3
        '
        Me.table3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.table3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table3.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table3.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.table3.Name = "table3"
        Me.table3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 4, 0, 100.0!)
        Me.table3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow3})
        Me.table3.SizeF = New System.Drawing.SizeF(626.9999!, 17.0!)
        Me.table3.StylePriority.UseBackColor = False
        Me.table3.StylePriority.UseBorders = False
        Me.table3.StylePriority.UseFont = False
        Me.table3.StylePriority.UsePadding = False
        Me.table3.StylePriority.UseTextAlignment = False
        Me.table3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableRow3
        '
        Me.tableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell3, Me.XrTableCell6, Me.tableCell1, Me.tableCell13, Me.XrTableCell1, Me.tableCell2, Me.tableCell7})
        Me.tableRow3.Name = "tableRow3"
        Me.tableRow3.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Text = "الرصيد النهائي"
        Me.XrTableCell3.Weight = 0.40788551082369123R
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Text = "الرصيد المدور"
        Me.XrTableCell6.Weight = 0.35346435212688804R
        '
        'tableCell1
        '
        Me.tableCell1.Name = "tableCell1"
        Me.tableCell1.Text = "الرصيد بالمعادل"
        Me.tableCell1.Weight = 0.3783846060779661R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "العملة"
        Me.XrTableCell1.Weight = 0.3064235708288184R
        '
        'tableCell2
        '
        Me.tableCell2.Name = "tableCell2"
        Me.tableCell2.Text = "الاسم"
        Me.tableCell2.Weight = 0.7585820756569119R
        '
        'tableCell7
        '
        Me.tableCell7.Name = "tableCell7"
        Me.tableCell7.Text = "الرقم"
        Me.tableCell7.Weight = 0.38915436699327133R
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.BorderColor = System.Drawing.Color.Black
        Me.Title.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Title.BorderWidth = 1.0!
        Me.Title.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Title.ForeColor = System.Drawing.Color.Maroon
        Me.Title.Name = "Title"
        '
        'tableRow6
        '
        Me.tableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell5, Me.XrTableCell8, Me.tableCell18, Me.tableCell19, Me.tableCell20})
        Me.tableRow6.Name = "tableRow6"
        Me.tableRow6.Weight = 1.0R
        '
        'XrTableCell5
        '
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.NetAmount")})
        Me.XrTableCell5.Name = "XrTableCell5"
        XrSummary1.FormatString = "{0:#0.00}"
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell5.Summary = XrSummary1
        Me.XrTableCell5.Weight = 0.40788553489788826R
        '
        'XrTableCell8
        '
        Me.XrTableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.PrevAmount")})
        Me.XrTableCell8.Name = "XrTableCell8"
        XrSummary2.FormatString = "{0:#0.00}"
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell8.Summary = XrSummary2
        Me.XrTableCell8.Weight = 0.35346445172771435R
        '
        'tableCell18
        '
        Me.tableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.LocalAmountBalance")})
        Me.tableCell18.Name = "tableCell18"
        Me.tableCell18.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell18.StylePriority.UsePadding = False
        Me.tableCell18.StylePriority.UseTextAlignment = False
        XrSummary3.FormatString = "{0:n2}"
        XrSummary3.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.tableCell18.Summary = XrSummary3
        Me.tableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell18.Weight = 0.3783845438353406R
        '
        'tableCell19
        '
        Me.tableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.AmountBalance")})
        Me.tableCell19.Name = "tableCell19"
        Me.tableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell19.StylePriority.UsePadding = False
        Me.tableCell19.StylePriority.UseTextAlignment = False
        XrSummary4.FormatString = "{0:n2}"
        XrSummary4.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.tableCell19.Summary = XrSummary4
        Me.tableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell19.Weight = 0.40610564712564684R
        '
        'tableCell20
        '
        Me.tableCell20.Name = "tableCell20"
        Me.tableCell20.Text = "المجموع"
        Me.tableCell20.Weight = 1.4541598224134102R
        '
        'DataField
        '
        Me.DataField.BackColor = System.Drawing.Color.Transparent
        Me.DataField.BorderColor = System.Drawing.Color.Black
        Me.DataField.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.DataField.BorderWidth = 1.0!
        Me.DataField.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.DataField.ForeColor = System.Drawing.Color.Black
        Me.DataField.Name = "DataField"
        Me.DataField.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'pageInfo1
        '
        Me.pageInfo1.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.pageInfo1.Format = "{0:dd/MM/yyyy HH:mm:ss}"
        Me.pageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(0.4062195!, 9.916655!)
        Me.pageInfo1.Name = "pageInfo1"
        Me.pageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.pageInfo1.SizeF = New System.Drawing.SizeF(106.0!, 23.0!)
        Me.pageInfo1.StyleName = "PageInfo"
        Me.pageInfo1.StylePriority.UseFont = False
        Me.pageInfo1.StylePriority.UseTextAlignment = False
        Me.pageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ReportNamelabel
        '
        Me.ReportNamelabel.Font = New System.Drawing.Font("Times New Roman", 17.0!, System.Drawing.FontStyle.Bold)
        Me.ReportNamelabel.LocationFloat = New DevExpress.Utils.PointFloat(0.4062176!, 1.999982!)
        Me.ReportNamelabel.Name = "ReportNamelabel"
        Me.ReportNamelabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportNamelabel.SizeF = New System.Drawing.SizeF(626.5938!, 33.0!)
        Me.ReportNamelabel.StyleName = "Title"
        Me.ReportNamelabel.StylePriority.UseFont = False
        Me.ReportNamelabel.StylePriority.UseTextAlignment = False
        Me.ReportNamelabel.Text = "تقرير ارصدة الذمم"
        Me.ReportNamelabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table6})
        Me.ReportFooter.HeightF = 56.25!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'table6
        '
        Me.table6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.table6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.table6.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.table6.Name = "table6"
        Me.table6.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 4, 0, 100.0!)
        Me.table6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow6})
        Me.table6.SizeF = New System.Drawing.SizeF(626.9998!, 20.0!)
        Me.table6.StylePriority.UseBackColor = False
        Me.table6.StylePriority.UseBorders = False
        Me.table6.StylePriority.UseFont = False
        Me.table6.StylePriority.UsePadding = False
        Me.table6.StylePriority.UseTextAlignment = False
        Me.table6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'detailBand1
        '
        Me.detailBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table4})
        Me.detailBand1.HeightF = 19.99999!
        Me.detailBand1.Name = "detailBand1"
        Me.detailBand1.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("SupplierNo", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        '
        'table4
        '
        Me.table4.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table4.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.table4.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.table4.Name = "table4"
        Me.table4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 4, 0, 100.0!)
        Me.table4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow4})
        Me.table4.SizeF = New System.Drawing.SizeF(627.0001!, 19.99999!)
        Me.table4.StylePriority.UseBorders = False
        Me.table4.StylePriority.UseFont = False
        Me.table4.StylePriority.UsePadding = False
        Me.table4.StylePriority.UseTextAlignment = False
        Me.table4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'tableRow4
        '
        Me.tableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.XrTableCell7, Me.tableCell8, Me.tableCell14, Me.XrTableCell2, Me.tableCell11, Me.tableCell12})
        Me.tableRow4.Name = "tableRow4"
        Me.tableRow4.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.NetAmount", "{0:#0.00}")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell4.StylePriority.UsePadding = False
        Me.XrTableCell4.StylePriority.UseTextAlignment = False
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell4.Weight = 0.40788530501413095R
        '
        'XrTableCell7
        '
        Me.XrTableCell7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.PrevAmount", "{0:#0.00}")})
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Text = "XrTableCell7"
        Me.XrTableCell7.Weight = 0.35346428226223375R
        '
        'tableCell8
        '
        Me.tableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.LocalAmountBalance")})
        Me.tableCell8.Name = "tableCell8"
        Me.tableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell8.StylePriority.UsePadding = False
        Me.tableCell8.StylePriority.UseTextAlignment = False
        XrSummary5.FormatString = "{0:n2}"
        Me.tableCell8.Summary = XrSummary5
        Me.tableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell8.Weight = 0.37838461777057275R
        '
        'tableCell14
        '
        Me.tableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.AmountBalance")})
        Me.tableCell14.Name = "tableCell14"
        Me.tableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell14.StylePriority.UsePadding = False
        Me.tableCell14.StylePriority.UseTextAlignment = False
        XrSummary6.FormatString = "{0:n2}"
        Me.tableCell14.Summary = XrSummary6
        Me.tableCell14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell14.Weight = 0.406105151663572R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.CurrencyName")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.XrTableCell2.StylePriority.UsePadding = False
        Me.XrTableCell2.StylePriority.UseTextAlignment = False
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell2.Weight = 0.30642359060457836R
        '
        'tableCell11
        '
        Me.tableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.SupplierName")})
        Me.tableCell11.Name = "tableCell11"
        Me.tableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell11.StylePriority.UsePadding = False
        Me.tableCell11.StylePriority.UseTextAlignment = False
        Me.tableCell11.Text = "اسم الذمة"
        Me.tableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell11.Weight = 0.758581985453776R
        '
        'tableCell12
        '
        Me.tableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SupplierBalance_Report.SupplierNo")})
        Me.tableCell12.Name = "tableCell12"
        Me.tableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 0, 0, 100.0!)
        Me.tableCell12.StylePriority.UsePadding = False
        Me.tableCell12.StylePriority.UseTextAlignment = False
        Me.tableCell12.Text = "رقم الذمة"
        Me.tableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell12.Weight = 0.3891550672311363R
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Expanded = False
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'SupplierOidAccountOid_SerialNo
        '
        Me.SupplierOidAccountOid_SerialNo.Expression = "Iif([SupplierID]<> NULL, [SupplierID.SerialNo] , [AccountRef.SerialNo])"
        Me.SupplierOidAccountOid_SerialNo.Name = "SupplierOidAccountOid_SerialNo"
        '
        'pageInfo2
        '
        Me.pageInfo2.Font = New System.Drawing.Font("Times New Roman", 8.0!, System.Drawing.FontStyle.Bold)
        Me.pageInfo2.Format = "صفحة {0} من {1}"
        Me.pageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(545.6667!, 9.916655!)
        Me.pageInfo2.Name = "pageInfo2"
        Me.pageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo2.SizeF = New System.Drawing.SizeF(80.33331!, 23.0!)
        Me.pageInfo2.StyleName = "PageInfo"
        Me.pageInfo2.StylePriority.UseFont = False
        Me.pageInfo2.StylePriority.UseTextAlignment = False
        Me.pageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ReportTechNamelabel
        '
        Me.ReportTechNamelabel.Font = New System.Drawing.Font("Times New Roman", 7.0!)
        Me.ReportTechNamelabel.LocationFloat = New DevExpress.Utils.PointFloat(448.3125!, 9.916655!)
        Me.ReportTechNamelabel.Name = "ReportTechNamelabel"
        Me.ReportTechNamelabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReportTechNamelabel.SizeF = New System.Drawing.SizeF(97.35425!, 23.0!)
        Me.ReportTechNamelabel.StylePriority.UseFont = False
        Me.ReportTechNamelabel.StylePriority.UseTextAlignment = False
        Me.ReportTechNamelabel.Text = "ReportTechNamelabel"
        Me.ReportTechNamelabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'SupplierOidAccountOid_Name
        '
        Me.SupplierOidAccountOid_Name.Expression = "Iif([SupplierID]<> NULL, [SupplierID.NativeName] , [AccountRef.NativeName])"
        Me.SupplierOidAccountOid_Name.Name = "SupplierOidAccountOid_Name"
        '
        'pageFooterBand1
        '
        Me.pageFooterBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrLabel3, Me.ReportTechNamelabel, Me.pageInfo2, Me.pageInfo1, Me.line1})
        Me.pageFooterBand1.HeightF = 38.83331!
        Me.pageFooterBand1.Name = "pageFooterBand1"
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.Font = New System.Drawing.Font("Times New Roman", 7.0!)
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(106.4062!, 9.999974!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseFont = False
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel3
        '
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(238.6147!, 13.12499!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(187.6977!, 18.79167!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "شركة مثال للبرمجيات"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'line1
        '
        Me.line1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 2.0!)
        Me.line1.Name = "line1"
        Me.line1.SizeF = New System.Drawing.SizeF(626.0!, 5.49998!)
        '
        'reportHeaderBand1
        '
        Me.reportHeaderBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel4, Me.XrLabel9, Me.XrLabel1, Me.XrLabel2, Me.XrLabel8, Me.XrLabel7, Me.XrLabel6, Me.XrLabel5, Me.SupplierLabel, Me.AccountLabel, Me.FundLabel, Me.CurrencyLabel, Me.ReportNamelabel})
        Me.reportHeaderBand1.HeightF = 127.1667!
        Me.reportHeaderBand1.Name = "reportHeaderBand1"
        '
        'XrLabel4
        '
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(566.6667!, 38.20829!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(51.96918!, 17.79167!)
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = ": من تاريخ"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel9
        '
        Me.XrLabel9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.FromDate, "Text", "{0:dd-MM-yyyy}")})
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(349.8023!, 38.20829!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'FromDate
        '
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        '
        'XrLabel1
        '
        Me.XrLabel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.ToDate, "Text", "{0:dd-MM-yyyy}")})
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(52.6776!, 38.20829!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'ToDate
        '
        Me.ToDate.Description = "الى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        '
        'XrLabel2
        '
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(269.5422!, 38.20829!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(45.96912!, 17.79167!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "الى تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel8
        '
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(572.6669!, 109.375!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(45.96912!, 17.79167!)
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.Text = "الذمة"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel7
        '
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(572.6668!, 91.5834!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(45.96912!, 17.79167!)
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "الحساب"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel6
        '
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(572.6667!, 73.79166!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(45.96909!, 17.79167!)
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = "الموازنة"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel5
        '
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(572.6669!, 55.99998!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(45.96912!, 17.79167!)
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "العملة"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'SupplierLabel
        '
        Me.SupplierLabel.LocationFloat = New DevExpress.Utils.PointFloat(355.8023!, 109.375!)
        Me.SupplierLabel.Name = "SupplierLabel"
        Me.SupplierLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.SupplierLabel.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.SupplierLabel.StylePriority.UseTextAlignment = False
        Me.SupplierLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'AccountLabel
        '
        Me.AccountLabel.LocationFloat = New DevExpress.Utils.PointFloat(355.8023!, 91.5834!)
        Me.AccountLabel.Name = "AccountLabel"
        Me.AccountLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AccountLabel.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.AccountLabel.StylePriority.UseTextAlignment = False
        Me.AccountLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'FundLabel
        '
        Me.FundLabel.LocationFloat = New DevExpress.Utils.PointFloat(355.8023!, 73.79166!)
        Me.FundLabel.Name = "FundLabel"
        Me.FundLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FundLabel.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.FundLabel.StylePriority.UseTextAlignment = False
        Me.FundLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'CurrencyLabel
        '
        Me.CurrencyLabel.LocationFloat = New DevExpress.Utils.PointFloat(355.8023!, 55.99998!)
        Me.CurrencyLabel.Name = "CurrencyLabel"
        Me.CurrencyLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.CurrencyLabel.SizeF = New System.Drawing.SizeF(216.8644!, 17.79167!)
        Me.CurrencyLabel.StylePriority.UseTextAlignment = False
        Me.CurrencyLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'bottomMarginBand1
        '
        Me.bottomMarginBand1.HeightF = 24.16677!
        Me.bottomMarginBand1.Name = "bottomMarginBand1"
        '
        'Balance
        '
        Me.Balance.Expression = "Iif([TransactionType]='D',[Amount]   , [Amount] * -1 )"
        Me.Balance.Name = "Balance"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Expanded = False
        Me.GroupHeader2.HeightF = 39.99998!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'BalanceLocal
        '
        Me.BalanceLocal.Expression = "Iif([TransactionType]='D',[localAmount]   , [localAmount] * -1 )"
        Me.BalanceLocal.Name = "BalanceLocal"
        '
        'PageInfo
        '
        Me.PageInfo.BackColor = System.Drawing.Color.Transparent
        Me.PageInfo.BorderColor = System.Drawing.Color.Black
        Me.PageInfo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageInfo.BorderWidth = 1.0!
        Me.PageInfo.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PageInfo.ForeColor = System.Drawing.Color.Black
        Me.PageInfo.Name = "PageInfo"
        '
        'FieldCaption
        '
        Me.FieldCaption.BackColor = System.Drawing.Color.Transparent
        Me.FieldCaption.BorderColor = System.Drawing.Color.Black
        Me.FieldCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FieldCaption.BorderWidth = 1.0!
        Me.FieldCaption.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FieldCaption.ForeColor = System.Drawing.Color.Maroon
        Me.FieldCaption.Name = "FieldCaption"
        '
        'SupplierOid
        '
        Me.SupplierOid.Expression = "[SupplierID.Oid]"
        Me.SupplierOid.FieldType = DevExpress.XtraReports.UI.FieldType.[String]
        Me.SupplierOid.Name = "SupplierOid"
        '
        'BalanceType
        '
        Me.BalanceType.Description = "نوع الذمة"
        StaticListLookUpSettings1.LookUpValues.AddRange(New DevExpress.XtraReports.Parameters.LookUpValue() {New DevExpress.XtraReports.Parameters.LookUpValue(CType(0, Short), "ذمم مدينة ودائنة"), New DevExpress.XtraReports.Parameters.LookUpValue(CType(1, Short), "ذمم مدينة"), New DevExpress.XtraReports.Parameters.LookUpValue(CType(2, Short), "ذمم دائنة")})
        Me.BalanceType.LookUpSettings = StaticListLookUpSettings1
        Me.BalanceType.Name = "BalanceType"
        Me.BalanceType.Type = GetType(Short)
        Me.BalanceType.ValueInfo = "0"
        '
        'SupplierAccount
        '
        Me.SupplierAccount.Description = "حساب الذمم"
        DynamicListLookUpSettings1.DataAdapter = Me.SupplierAccountsParameterTableAdapter1
        DynamicListLookUpSettings1.DataMember = "SupplierAccountsParameter"
        DynamicListLookUpSettings1.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings1.DisplayMember = "NativeName"
        DynamicListLookUpSettings1.ValueMember = "SerialNo"
        Me.SupplierAccount.LookUpSettings = DynamicListLookUpSettings1
        Me.SupplierAccount.Name = "SupplierAccount"
        Me.SupplierAccount.Type = GetType(Short)
        Me.SupplierAccount.ValueInfo = "0"
        '
        'Currency
        '
        Me.Currency.Description = "العملة"
        DynamicListLookUpSettings2.DataAdapter = Me.ParCurrencyTableAdapter1
        DynamicListLookUpSettings2.DataMember = "ParCurrency"
        DynamicListLookUpSettings2.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings2.DisplayMember = "NativeName"
        DynamicListLookUpSettings2.ValueMember = "SerialNo"
        Me.Currency.LookUpSettings = DynamicListLookUpSettings2
        Me.Currency.Name = "Currency"
        Me.Currency.Type = GetType(Short)
        Me.Currency.ValueInfo = "0"
        '
        'SupplierNo
        '
        Me.SupplierNo.Description = "الذمة"
        DynamicListLookUpSettings3.DataAdapter = Me.SP_SupplierListTableAdapter1
        DynamicListLookUpSettings3.DataMember = "SP_SupplierList"
        DynamicListLookUpSettings3.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings3.DisplayMember = "FundName"
        DynamicListLookUpSettings3.ValueMember = "SerialNo"
        Me.SupplierNo.LookUpSettings = DynamicListLookUpSettings3
        Me.SupplierNo.Name = "SupplierNo"
        Me.SupplierNo.Type = GetType(Short)
        Me.SupplierNo.ValueInfo = "0"
        '
        'Fund
        '
        Me.Fund.Description = "الموازنة"
        DynamicListLookUpSettings4.DataAdapter = Me.FundParameterTableAdapter1
        DynamicListLookUpSettings4.DataMember = "FundParameterTa"
        DynamicListLookUpSettings4.DataSource = Me.DataSet_DBDetail1
        DynamicListLookUpSettings4.DisplayMember = "nativename"
        DynamicListLookUpSettings4.ValueMember = "serialno"
        Me.Fund.LookUpSettings = DynamicListLookUpSettings4
        Me.Fund.Name = "Fund"
        Me.Fund.Type = GetType(Short)
        Me.Fund.ValueInfo = "0"
        '
        'ShowZeroBalance
        '
        Me.ShowZeroBalance.Description = "اظهار الارصدة الصفرية"
        Me.ShowZeroBalance.Name = "ShowZeroBalance"
        Me.ShowZeroBalance.Type = GetType(Boolean)
        Me.ShowZeroBalance.ValueInfo = "False"
        '
        'BindingSource1
        '
        Me.BindingSource1.DataSource = GetType(Activity)
        '
        'SP1_DataBaseDetailTableAdapter
        '
        Me.SP1_DataBaseDetailTableAdapter.ClearBeforeFill = True
        '
        'SP_SupplierBalance_ReportTableAdapter1
        '
        Me.SP_SupplierBalance_ReportTableAdapter1.ClearBeforeFill = True
        '
        'SupplierBalanceReport_Light
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.detailBand1, Me.pageFooterBand1, Me.reportHeaderBand1, Me.topMarginBand1, Me.bottomMarginBand1, Me.PageHeader, Me.GroupHeader2, Me.ReportFooter, Me.GroupFooter1})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.BalanceLocal, Me.SupplierOidAccountOid_Name, Me.SupplierOidAccountOid_SerialNo, Me.SupplierOid, Me.AccountRefOid, Me.Balance})
        Me.DataAdapter = Me.SP_SupplierBalance_ReportTableAdapter1
        Me.DataMember = "SP_SupplierBalance_Report"
        Me.DataSource = Me.DataSet_DBDetail1
        Me.DisplayName = "ارصدة حسابات الذمم"
        Me.Extensions.Add("DataSerializationExtension", "XafReport")
        Me.Extensions.Add("DataEditorExtension", "XafReport")
        Me.Extensions.Add("ParameterEditorExtension", "XafReport")
        Me.Margins = New System.Drawing.Printing.Margins(100, 100, 116, 24)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.BalanceType, Me.SupplierAccount, Me.SupplierNo, Me.Currency, Me.Fund, Me.ShowZeroBalance})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.Title, Me.FieldCaption, Me.PageInfo, Me.DataField})
        Me.Version = "13.2"
        CType(Me.DataSet_DBDetail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents topMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents AccountRefOid As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents tableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents table3 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents Title As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents tableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents DataField As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents pageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ReportNamelabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents table6 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents detailBand1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents SupplierOidAccountOid_SerialNo As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents pageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents ReportTechNamelabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents SupplierOidAccountOid_Name As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents pageFooterBand1 As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents line1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents reportHeaderBand1 As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents bottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents Balance As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents GroupHeader2 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents BalanceLocal As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents PageInfo As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents FieldCaption As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents SupplierOid As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents BalanceType As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Currency As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents SupplierNo As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ShowZeroBalance As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DataSet_DBDetail1 As FundAccountingSys.Module.DataSet_DBDetail
    Friend WithEvents SP1_DataBaseDetailTableAdapter As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP1_DataBaseDetailTableAdapter
    Friend WithEvents SP_SupplierBalance_ReportTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter
    Friend WithEvents SupplierAccountsParameterTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SupplierAccountsParameterTableAdapter
    Friend WithEvents ParCurrencyTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.ParCurrencyTableAdapter
    Friend WithEvents SP_SupplierListTableAdapter1 As FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierListTableAdapter
    Friend WithEvents FundParameterTableAdapter1 As FundAccountingSys.Module.AssetBalanceDSTableAdapters.FundParameterTableAdapter
    Friend WithEvents table4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents tableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents SupplierLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AccountLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FundLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents CurrencyLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
End Class
