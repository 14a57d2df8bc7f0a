Partial Class SalarySlipSPReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    'NOTE: The following procedure is required by the Report Designer
    'It can be modified using the Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim XrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SalarySlipSPReport))
        Me.TblEmployeeTableAdapter21 = New HR.SalarySlip_DS_SPTableAdapters.tblEmployeeTableAdapter2()
        Me.SalarySlip_DS_SP1 = New HR.SalarySlip_DS_SP()
        Me.EmployeeSalaryHTableAdapter1 = New HR.SalarySlip_DS_SPTableAdapters.EmployeeSalaryHTableAdapter()
        Me.SubDepartmentTableAdapter1 = New HR.SalarySlip_DS_SPTableAdapters.SubDepartmentTableAdapter()
        Me.salarybeforeupdate = New DevExpress.XtraReports.UI.CalculatedField()
        Me.label31 = New DevExpress.XtraReports.UI.XRLabel()
        Me.tableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.bottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.GroupHeader2 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.label2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table2 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.Title = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.avgcurrrency = New DevExpress.XtraReports.UI.CalculatedField()
        Me.DataField = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.topMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.pageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.label26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.CurrenctLoans = New DevExpress.XtraReports.UI.CalculatedField()
        Me.CalculatedLoans = New DevExpress.XtraReports.UI.CalculatedField()
        Me.pageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label24 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table5 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table6 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow7 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table7 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow8 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.label22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table10 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow11 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.label23 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table9 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow10 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.pageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.label25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label32 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table3 = New DevExpress.XtraReports.UI.XRTable()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.table1 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableRow2 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.label1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.line1 = New DevExpress.XtraReports.UI.XRLine()
        Me.line2 = New DevExpress.XtraReports.UI.XRLine()
        Me.line3 = New DevExpress.XtraReports.UI.XRLine()
        Me.label15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.table4 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label35 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label33 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label30 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label29 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageInfo = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.detailBand1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.pageFooterBand1 = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FieldCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.SalarySlipSPTableAdapter = New HR.SalarySlip_DS_SPTableAdapters.SalarySlipSPTableAdapter()
        Me.EmployeeNameParam = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SalaryMonthParam = New DevExpress.XtraReports.Parameters.Parameter()
        Me.SubDepartmentParam = New DevExpress.XtraReports.Parameters.Parameter()
        Me.HideVacations = New DevExpress.XtraReports.Parameters.Parameter()
        Me.HideLoans = New DevExpress.XtraReports.Parameters.Parameter()
        Me.HideSavingFund = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.SalarySlip_DS_SP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TblEmployeeTableAdapter21
        '
        Me.TblEmployeeTableAdapter21.ClearBeforeFill = True
        '
        'SalarySlip_DS_SP1
        '
        Me.SalarySlip_DS_SP1.DataSetName = "SalarySlip_DS_SP"
        Me.SalarySlip_DS_SP1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'EmployeeSalaryHTableAdapter1
        '
        Me.EmployeeSalaryHTableAdapter1.ClearBeforeFill = True
        '
        'SubDepartmentTableAdapter1
        '
        Me.SubDepartmentTableAdapter1.ClearBeforeFill = True
        '
        'salarybeforeupdate
        '
        Me.salarybeforeupdate.Expression = "[EmployeeSalaryD.TotalSalary] / [avgcurrrency]"
        Me.salarybeforeupdate.Name = "salarybeforeupdate"
        '
        'label31
        '
        Me.label31.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label31.LocationFloat = New DevExpress.Utils.PointFloat(15.85933!, 35.79164!)
        Me.label31.Name = "label31"
        Me.label31.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label31.Scripts.OnBeforePrint = "label26_BeforePrint"
        Me.label31.SizeF = New System.Drawing.SizeF(45.25006!, 23.00002!)
        Me.label31.StylePriority.UseFont = False
        Me.label31.StylePriority.UseTextAlignment = False
        Me.label31.Text = "User : "
        Me.label31.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'tableRow4
        '
        Me.tableRow4.BackColor = System.Drawing.Color.LightGray
        Me.tableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell8, Me.tableCell21, Me.tableCell22, Me.tableCell23, Me.tableCell24, Me.tableCell42})
        Me.tableRow4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tableRow4.Name = "tableRow4"
        Me.tableRow4.StylePriority.UseBackColor = False
        Me.tableRow4.StylePriority.UseFont = False
        Me.tableRow4.Weight = 1.0R
        '
        'tableCell8
        '
        Me.tableCell8.BackColor = System.Drawing.Color.White
        Me.tableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.GeneralNotes")})
        Me.tableCell8.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.tableCell8.Name = "tableCell8"
        Me.tableCell8.StylePriority.UseBackColor = False
        Me.tableCell8.StylePriority.UseFont = False
        Me.tableCell8.Text = "الملاحظات"
        Me.tableCell8.Weight = 0.79151848319539189
        '
        'tableCell21
        '
        Me.tableCell21.BackColor = System.Drawing.Color.White
        Me.tableCell21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.TransAmount")})
        Me.tableCell21.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell21.Name = "tableCell21"
        Me.tableCell21.StylePriority.UseBackColor = False
        Me.tableCell21.StylePriority.UseFont = False
        Me.tableCell21.Text = "الإجمالي"
        Me.tableCell21.Weight = 0.45159581570992822
        '
        'tableCell22
        '
        Me.tableCell22.BackColor = System.Drawing.Color.White
        Me.tableCell22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CurrencyName2")})
        Me.tableCell22.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell22.Name = "tableCell22"
        Me.tableCell22.StylePriority.UseBackColor = False
        Me.tableCell22.StylePriority.UseFont = False
        Me.tableCell22.Text = "العملة"
        Me.tableCell22.Weight = 0.29451878009668353
        '
        'tableCell23
        '
        Me.tableCell23.BackColor = System.Drawing.Color.White
        Me.tableCell23.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.Amount")})
        Me.tableCell23.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell23.Name = "tableCell23"
        Me.tableCell23.StylePriority.UseBackColor = False
        Me.tableCell23.StylePriority.UseFont = False
        Me.tableCell23.Text = "المبلغ / نسبة"
        Me.tableCell23.Weight = 0.33679716133777471
        '
        'tableCell24
        '
        Me.tableCell24.BackColor = System.Drawing.Color.White
        Me.tableCell24.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.Note")})
        Me.tableCell24.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell24.Name = "tableCell24"
        Me.tableCell24.StylePriority.UseBackColor = False
        Me.tableCell24.StylePriority.UseFont = False
        Me.tableCell24.Text = "البيان"
        Me.tableCell24.Weight = 0.98850381948438679
        '
        'tableCell42
        '
        Me.tableCell42.BackColor = System.Drawing.Color.White
        Me.tableCell42.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.Note")})
        Me.tableCell42.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell42.Name = "tableCell42"
        Me.tableCell42.StylePriority.UseBackColor = False
        Me.tableCell42.StylePriority.UseFont = False
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.tableCell42.Summary = XrSummary1
        Me.tableCell42.Text = "رقم"
        Me.tableCell42.Weight = 0.12539857488364071
        '
        'bottomMarginBand1
        '
        Me.bottomMarginBand1.HeightF = 38.20836!
        Me.bottomMarginBand1.Name = "bottomMarginBand1"
        '
        'GroupHeader2
        '
        Me.GroupHeader2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.label2, Me.table2})
        Me.GroupHeader2.HeightF = 42.37506!
        Me.GroupHeader2.Name = "GroupHeader2"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label2.LocationFloat = New DevExpress.Utils.PointFloat(614.3048!, 1.525879E-05!)
        Me.label2.Name = "label2"
        Me.label2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label2.SizeF = New System.Drawing.SizeF(122.8826!, 21.62503!)
        Me.label2.StyleName = "FieldCaption"
        Me.label2.StylePriority.UseFont = False
        Me.label2.StylePriority.UseForeColor = False
        Me.label2.StylePriority.UseTextAlignment = False
        Me.label2.Text = "تفاصيل الراتب"
        Me.label2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'table2
        '
        Me.table2.BackColor = System.Drawing.Color.Silver
        Me.table2.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table2.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table2.LocationFloat = New DevExpress.Utils.PointFloat(19.81244!, 21.62501!)
        Me.table2.Name = "table2"
        Me.table2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow3})
        Me.table2.SizeF = New System.Drawing.SizeF(718.8753!, 20.75003!)
        Me.table2.StylePriority.UseBackColor = False
        Me.table2.StylePriority.UseBorders = False
        Me.table2.StylePriority.UseFont = False
        Me.table2.StylePriority.UseForeColor = False
        Me.table2.StylePriority.UseTextAlignment = False
        Me.table2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableRow3
        '
        Me.tableRow3.BackColor = System.Drawing.Color.LightGray
        Me.tableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell41, Me.tableCell18, Me.tableCell15, Me.tableCell16, Me.tableCell17, Me.tableCell7})
        Me.tableRow3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.tableRow3.Name = "tableRow3"
        Me.tableRow3.StylePriority.UseBackColor = False
        Me.tableRow3.StylePriority.UseFont = False
        Me.tableRow3.Weight = 1.0R
        '
        'tableCell41
        '
        Me.tableCell41.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell41.Name = "tableCell41"
        Me.tableCell41.StylePriority.UseFont = False
        Me.tableCell41.Text = "الملاحظات"
        Me.tableCell41.Weight = 0.79151848319539189
        '
        'tableCell18
        '
        Me.tableCell18.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell18.Name = "tableCell18"
        Me.tableCell18.StylePriority.UseFont = False
        Me.tableCell18.Text = "الإجمالي"
        Me.tableCell18.Weight = 0.45159581570992822
        '
        'tableCell15
        '
        Me.tableCell15.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell15.Name = "tableCell15"
        Me.tableCell15.StylePriority.UseFont = False
        Me.tableCell15.Text = "العملة"
        Me.tableCell15.Weight = 0.29451878009668353
        '
        'tableCell16
        '
        Me.tableCell16.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell16.Name = "tableCell16"
        Me.tableCell16.StylePriority.UseFont = False
        Me.tableCell16.Text = "المبلغ / نسبة"
        Me.tableCell16.Weight = 0.33679716133777471
        '
        'tableCell17
        '
        Me.tableCell17.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell17.Name = "tableCell17"
        Me.tableCell17.StylePriority.UseFont = False
        Me.tableCell17.Text = "البيان"
        Me.tableCell17.Weight = 0.98850381948438679
        '
        'tableCell7
        '
        Me.tableCell7.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell7.Name = "tableCell7"
        Me.tableCell7.StylePriority.UseFont = False
        Me.tableCell7.Text = "رقم"
        Me.tableCell7.Weight = 0.12539857488364071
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
        'avgcurrrency
        '
        Me.avgcurrrency.Expression = "[].Avg([Currency.CurrencyRate])"
        Me.avgcurrrency.Name = "avgcurrrency"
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
        'topMarginBand1
        '
        Me.topMarginBand1.HeightF = 33.0!
        Me.topMarginBand1.Name = "topMarginBand1"
        '
        'pageInfo2
        '
        Me.pageInfo2.Format = "صفحة {0} من {1} "
        Me.pageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(615.1537!, 10.0!)
        Me.pageInfo2.Name = "pageInfo2"
        Me.pageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo2.SizeF = New System.Drawing.SizeF(122.5339!, 23.00002!)
        Me.pageInfo2.StyleName = "PageInfo"
        Me.pageInfo2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label26
        '
        Me.label26.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label26.LocationFloat = New DevExpress.Utils.PointFloat(61.10939!, 35.79163!)
        Me.label26.Name = "label26"
        Me.label26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label26.SizeF = New System.Drawing.SizeF(158.2029!, 23.00002!)
        Me.label26.StylePriority.UseFont = False
        Me.label26.StylePriority.UseTextAlignment = False
        Me.label26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'CurrenctLoans
        '
        Me.CurrenctLoans.Name = "CurrenctLoans"
        '
        'CalculatedLoans
        '
        Me.CalculatedLoans.Expression = "Iif([EmployeeSalaryD.HrEmployee.EmployeeLoanDs.Calculated]='True',[EmployeeSalaryD.HrEmployee.EmployeeLoanDs.PayAmount]  ,0 )"
        Me.CalculatedLoans.Name = "CalculatedLoans"
        '
        'pageInfo1
        '
        Me.pageInfo1.Format = "{0:dddd, dd MMMM, yyyy hh:mm tt}"
        Me.pageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 10.0!)
        Me.pageInfo1.Name = "pageInfo1"
        Me.pageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo1.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.pageInfo1.SizeF = New System.Drawing.SizeF(209.3123!, 23.00002!)
        Me.pageInfo1.StyleName = "PageInfo"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel13, Me.label24, Me.table5, Me.table6, Me.table7, Me.label22, Me.table10, Me.label23, Me.table9, Me.pageBreak1, Me.label25, Me.label3, Me.label32, Me.label27})
        Me.GroupFooter1.HeightF = 216.6667!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'XrLabel13
        '
        Me.XrLabel13.BorderColor = System.Drawing.Color.Gainsboro
        Me.XrLabel13.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.XrLabel13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.SavingFundBalance")})
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(474.4324!, 69.03132!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(122.534!, 18.75!)
        Me.XrLabel13.StylePriority.UseBorderColor = False
        Me.XrLabel13.StylePriority.UseBorders = False
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label24
        '
        Me.label24.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label24.LocationFloat = New DevExpress.Utils.PointFloat(337.8507!, 180.7501!)
        Me.label24.Name = "label24"
        Me.label24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label24.SizeF = New System.Drawing.SizeF(409.1493!, 18.41667!)
        Me.label24.StylePriority.UseFont = False
        Me.label24.StylePriority.UseTextAlignment = False
        Me.label24.Text = ".ان توقيع الموظف أعلاه هو إقرار منه على صحة البيانات الورادة في هذا الكشف *"
        Me.label24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'table5
        '
        Me.table5.BorderColor = System.Drawing.Color.DimGray
        Me.table5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table5.BorderWidth = 1.0!
        Me.table5.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.table5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table5.LocationFloat = New DevExpress.Utils.PointFloat(210.2207!, 0.0!)
        Me.table5.Name = "table5"
        Me.table5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow6})
        Me.table5.SizeF = New System.Drawing.SizeF(260.506!, 27.08334!)
        Me.table5.StylePriority.UseBorderColor = False
        Me.table5.StylePriority.UseBorders = False
        Me.table5.StylePriority.UseBorderWidth = False
        Me.table5.StylePriority.UseFont = False
        Me.table5.StylePriority.UseForeColor = False
        Me.table5.StylePriority.UseTextAlignment = False
        Me.table5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'tableRow6
        '
        Me.tableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell36, Me.tableCell37})
        Me.tableRow6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow6.Name = "tableRow6"
        Me.tableRow6.StylePriority.UseFont = False
        Me.tableRow6.Weight = 1.0R
        '
        'tableCell36
        '
        Me.tableCell36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell36.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.TransAmount")})
        Me.tableCell36.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell36.Name = "tableCell36"
        Me.tableCell36.StylePriority.UseBackColor = False
        Me.tableCell36.StylePriority.UseFont = False
        Me.tableCell36.StylePriority.UseTextAlignment = False
        XrSummary2.FormatString = "{0:#}"
        XrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.tableCell36.Summary = XrSummary2
        Me.tableCell36.Text = "tableCell36"
        Me.tableCell36.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell36.Weight = 0.4246788974972479
        '
        'tableCell37
        '
        Me.tableCell37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tableCell37.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell37.Name = "tableCell37"
        Me.tableCell37.StylePriority.UseBackColor = False
        Me.tableCell37.StylePriority.UseFont = False
        Me.tableCell37.StylePriority.UseTextAlignment = False
        Me.tableCell37.Text = " : صافي الراتب"
        Me.tableCell37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell37.Weight = 0.59368682854948871
        '
        'table6
        '
        Me.table6.BorderColor = System.Drawing.Color.Gainsboro
        Me.table6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table6.BorderWidth = 1.0!
        Me.table6.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.table6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table6.LocationFloat = New DevExpress.Utils.PointFloat(474.4324!, 92.03135!)
        Me.table6.Name = "table6"
        Me.table6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow7})
        Me.table6.SizeF = New System.Drawing.SizeF(245.0677!, 18.75!)
        Me.table6.StylePriority.UseBorderColor = False
        Me.table6.StylePriority.UseBorders = False
        Me.table6.StylePriority.UseBorderWidth = False
        Me.table6.StylePriority.UseFont = False
        Me.table6.StylePriority.UseForeColor = False
        Me.table6.StylePriority.UseTextAlignment = False
        Me.table6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'tableRow7
        '
        Me.tableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.tableCell38})
        Me.tableRow7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow7.Name = "tableRow7"
        Me.tableRow7.StylePriority.UseFont = False
        Me.tableRow7.Weight = 1.0R
        '
        'XrTableCell1
        '
        Me.XrTableCell1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CurrentLoans")})
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Text = "XrTableCell1"
        Me.XrTableCell1.Weight = 0.53612281929486038
        '
        'tableCell38
        '
        Me.tableCell38.Name = "tableCell38"
        Me.tableCell38.Text = "القروض والأقساط الجارية"
        Me.tableCell38.Weight = 0.53612281929486038
        '
        'table7
        '
        Me.table7.BorderColor = System.Drawing.Color.Gainsboro
        Me.table7.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table7.BorderWidth = 1.0!
        Me.table7.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.table7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table7.LocationFloat = New DevExpress.Utils.PointFloat(474.4323!, 115.8855!)
        Me.table7.Name = "table7"
        Me.table7.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow8})
        Me.table7.SizeF = New System.Drawing.SizeF(245.0678!, 18.75!)
        Me.table7.StylePriority.UseBorderColor = False
        Me.table7.StylePriority.UseBorders = False
        Me.table7.StylePriority.UseBorderWidth = False
        Me.table7.StylePriority.UseFont = False
        Me.table7.StylePriority.UseForeColor = False
        Me.table7.StylePriority.UseTextAlignment = False
        Me.table7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'tableRow8
        '
        Me.tableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell2, Me.tableCell40})
        Me.tableRow8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow8.Name = "tableRow8"
        Me.tableRow8.StylePriority.UseFont = False
        Me.tableRow8.Weight = 1.0R
        '
        'XrTableCell2
        '
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.StalledLoans")})
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Text = "XrTableCell2"
        Me.XrTableCell2.Weight = 0.53612300400543888
        '
        'tableCell40
        '
        Me.tableCell40.Name = "tableCell40"
        Me.tableCell40.Text = "القروض والأقساط المتوقفة"
        Me.tableCell40.Weight = 0.53612300400543888
        '
        'label22
        '
        Me.label22.BorderColor = System.Drawing.Color.Gainsboro
        Me.label22.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.label22.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label22.LocationFloat = New DevExpress.Utils.PointFloat(596.9662!, 69.03132!)
        Me.label22.Name = "label22"
        Me.label22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label22.SizeF = New System.Drawing.SizeF(122.534!, 18.74998!)
        Me.label22.StylePriority.UseBorderColor = False
        Me.label22.StylePriority.UseBorders = False
        Me.label22.StylePriority.UseFont = False
        Me.label22.StylePriority.UseTextAlignment = False
        Me.label22.Text = "رصيد صندوق التوفير"
        Me.label22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'table10
        '
        Me.table10.BorderColor = System.Drawing.Color.Gainsboro
        Me.table10.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table10.BorderWidth = 1.0!
        Me.table10.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.table10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table10.LocationFloat = New DevExpress.Utils.PointFloat(37.49988!, 92.03135!)
        Me.table10.Name = "table10"
        Me.table10.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow11})
        Me.table10.SizeF = New System.Drawing.SizeF(288.2917!, 18.75!)
        Me.table10.StylePriority.UseBorderColor = False
        Me.table10.StylePriority.UseBorders = False
        Me.table10.StylePriority.UseBorderWidth = False
        Me.table10.StylePriority.UseFont = False
        Me.table10.StylePriority.UseForeColor = False
        Me.table10.StylePriority.UseTextAlignment = False
        Me.table10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'tableRow11
        '
        Me.tableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell3, Me.tableCell26})
        Me.tableRow11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow11.Name = "tableRow11"
        Me.tableRow11.StylePriority.UseFont = False
        Me.tableRow11.Weight = 1.0R
        '
        'XrTableCell3
        '
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.VacationBalanceForCurrentMonth")})
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Text = "XrTableCell3"
        Me.XrTableCell3.Weight = 0.63068179650529
        '
        'tableCell26
        '
        Me.tableCell26.Name = "tableCell26"
        Me.tableCell26.Text = "رصيد الإجازات لنهاية الشهر"
        Me.tableCell26.Weight = 0.63068179650529
        '
        'label23
        '
        Me.label23.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label23.LocationFloat = New DevExpress.Utils.PointFloat(181.6457!, 149.75!)
        Me.label23.Name = "label23"
        Me.label23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label23.SizeF = New System.Drawing.SizeF(88.71002!, 18.41669!)
        Me.label23.StylePriority.UseFont = False
        Me.label23.StylePriority.UseTextAlignment = False
        Me.label23.Text = ": توقيع الموظف"
        Me.label23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'table9
        '
        Me.table9.BorderColor = System.Drawing.Color.Gainsboro
        Me.table9.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table9.BorderWidth = 1.0!
        Me.table9.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.table9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table9.LocationFloat = New DevExpress.Utils.PointFloat(37.49988!, 115.8855!)
        Me.table9.Name = "table9"
        Me.table9.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow10})
        Me.table9.SizeF = New System.Drawing.SizeF(288.2917!, 18.75!)
        Me.table9.StylePriority.UseBorderColor = False
        Me.table9.StylePriority.UseBorders = False
        Me.table9.StylePriority.UseBorderWidth = False
        Me.table9.StylePriority.UseFont = False
        Me.table9.StylePriority.UseForeColor = False
        Me.table9.StylePriority.UseTextAlignment = False
        Me.table9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'tableRow10
        '
        Me.tableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell4, Me.tableCell20})
        Me.tableRow10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow10.Name = "tableRow10"
        Me.tableRow10.StylePriority.UseFont = False
        Me.tableRow10.Weight = 1.0R
        '
        'XrTableCell4
        '
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.VacationBalanceForCurrentYear")})
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Text = "XrTableCell4"
        Me.XrTableCell4.Weight = 0.63068179650529
        '
        'tableCell20
        '
        Me.tableCell20.Name = "tableCell20"
        Me.tableCell20.Text = "رصيد الإجازات لنهاية السنة"
        Me.tableCell20.Weight = 0.63068179650529
        '
        'pageBreak1
        '
        Me.pageBreak1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 209.6667!)
        Me.pageBreak1.Name = "pageBreak1"
        '
        'label25
        '
        Me.label25.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label25.LocationFloat = New DevExpress.Utils.PointFloat(596.9663!, 150.4583!)
        Me.label25.Name = "label25"
        Me.label25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label25.SizeF = New System.Drawing.SizeF(122.5337!, 17.70833!)
        Me.label25.StylePriority.UseFont = False
        Me.label25.StylePriority.UseTextAlignment = False
        Me.label25.Text = ": توقيع المسؤول"
        Me.label25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'label3
        '
        Me.label3.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label3.LocationFloat = New DevExpress.Utils.PointFloat(27.79169!, 199.1667!)
        Me.label3.Name = "label3"
        Me.label3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label3.Scripts.OnBeforePrint = "label3_BeforePrint"
        Me.label3.SizeF = New System.Drawing.SizeF(719.2083!, 10.50002!)
        Me.label3.StylePriority.UseFont = False
        Me.label3.StylePriority.UseTextAlignment = False
        Me.label3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label32
        '
        Me.label32.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label32.LocationFloat = New DevExpress.Utils.PointFloat(37.49987!, 149.75!)
        Me.label32.Name = "label32"
        Me.label32.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label32.SizeF = New System.Drawing.SizeF(144.1458!, 18.41669!)
        Me.label32.StylePriority.UseFont = False
        Me.label32.StylePriority.UseTextAlignment = False
        Me.label32.Text = "------------------"
        Me.label32.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label27
        '
        Me.label27.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label27.LocationFloat = New DevExpress.Utils.PointFloat(474.4323!, 150.4583!)
        Me.label27.Name = "label27"
        Me.label27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label27.SizeF = New System.Drawing.SizeF(122.5338!, 17.7083!)
        Me.label27.StylePriority.UseFont = False
        Me.label27.StylePriority.UseTextAlignment = False
        Me.label27.Text = "--------------------"
        Me.label27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'table3
        '
        Me.table3.BackColor = System.Drawing.Color.Silver
        Me.table3.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table3.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.table3.LocationFloat = New DevExpress.Utils.PointFloat(19.81244!, 0.0!)
        Me.table3.Name = "table3"
        Me.table3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 3, 0, 0, 100.0!)
        Me.table3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow4})
        Me.table3.SizeF = New System.Drawing.SizeF(718.8753!, 26.58335!)
        Me.table3.StylePriority.UseBackColor = False
        Me.table3.StylePriority.UseBorders = False
        Me.table3.StylePriority.UseFont = False
        Me.table3.StylePriority.UseForeColor = False
        Me.table3.StylePriority.UsePadding = False
        Me.table3.StylePriority.UseTextAlignment = False
        Me.table3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table1, Me.label1, Me.line1, Me.line2, Me.line3, Me.label15, Me.label17, Me.label13, Me.label19, Me.label4, Me.XrLabel5, Me.XrLabel4, Me.XrLabel3, Me.XrLabel2, Me.XrLabel1, Me.XrLabel10, Me.XrLabel9, Me.XrLabel8, Me.XrLabel7, Me.XrLabel6, Me.XrLabel11, Me.table4, Me.XrLabel12, Me.label35, Me.label33, Me.label30, Me.label21, Me.label11, Me.label29, Me.label5})
        Me.GroupHeader1.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("SupDepartmentName", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending), New DevExpress.XtraReports.UI.GroupField("EmployeeName", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.GroupHeader1.HeightF = 246.0834!
        Me.GroupHeader1.Level = 1
        Me.GroupHeader1.Name = "GroupHeader1"
        Me.GroupHeader1.StylePriority.UseTextAlignment = False
        Me.GroupHeader1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'table1
        '
        Me.table1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table1.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table1.LocationFloat = New DevExpress.Utils.PointFloat(19.81244!, 197.6667!)
        Me.table1.Name = "table1"
        Me.table1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow1, Me.tableRow2})
        Me.table1.SizeF = New System.Drawing.SizeF(718.8753!, 47.91666!)
        Me.table1.StylePriority.UseBorders = False
        Me.table1.StylePriority.UseFont = False
        Me.table1.StylePriority.UseTextAlignment = False
        Me.table1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'tableRow1
        '
        Me.tableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell1, Me.tableCell2, Me.tableCell3, Me.tableCell9, Me.tableCell11, Me.tableCell13})
        Me.tableRow1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableRow1.Name = "tableRow1"
        Me.tableRow1.StylePriority.UseFont = False
        Me.tableRow1.Weight = 0.41176479036006575R
        '
        'tableCell1
        '
        Me.tableCell1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell1.Name = "tableCell1"
        Me.tableCell1.StylePriority.UseFont = False
        Me.tableCell1.Text = "الراتب الإجمالي"
        Me.tableCell1.Weight = 0.47366037132675928
        '
        'tableCell2
        '
        Me.tableCell2.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell2.Name = "tableCell2"
        Me.tableCell2.StylePriority.UseFont = False
        Me.tableCell2.Text = "السنة"
        Me.tableCell2.Weight = 0.21132785906866514
        '
        'tableCell3
        '
        Me.tableCell3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell3.Name = "tableCell3"
        Me.tableCell3.StylePriority.UseFont = False
        Me.tableCell3.Text = "الدرجة"
        Me.tableCell3.Weight = 0.25514312102699127
        '
        'tableCell9
        '
        Me.tableCell9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell9.Name = "tableCell9"
        Me.tableCell9.StylePriority.UseFont = False
        Me.tableCell9.Text = "عملة الراتب"
        Me.tableCell9.Weight = 0.46854521905318827
        '
        'tableCell11
        '
        Me.tableCell11.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell11.Name = "tableCell11"
        Me.tableCell11.StylePriority.UseFont = False
        Me.tableCell11.Text = "رقم الحساب"
        Me.tableCell11.Weight = 0.55528272310744031
        '
        'tableCell13
        '
        Me.tableCell13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell13.Name = "tableCell13"
        Me.tableCell13.StylePriority.UseFont = False
        Me.tableCell13.Text = "البنك"
        Me.tableCell13.Weight = 1.0691306518167307
        '
        'tableRow2
        '
        Me.tableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell4, Me.tableCell5, Me.tableCell6, Me.tableCell10, Me.tableCell12, Me.tableCell14})
        Me.tableRow2.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.tableRow2.Name = "tableRow2"
        Me.tableRow2.StylePriority.UseFont = False
        Me.tableRow2.Weight = 0.49019624738679823R
        '
        'tableCell4
        '
        Me.tableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.TotalSalary")})
        Me.tableCell4.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell4.Name = "tableCell4"
        Me.tableCell4.Scripts.OnBeforePrint = "tableCell4_BeforePrint"
        Me.tableCell4.StylePriority.UseFont = False
        Me.tableCell4.Text = "tableCell4"
        Me.tableCell4.Weight = 0.47366037132675928
        '
        'tableCell5
        '
        Me.tableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.Year")})
        Me.tableCell5.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell5.Name = "tableCell5"
        Me.tableCell5.StylePriority.UseFont = False
        Me.tableCell5.Text = "tableCell5"
        Me.tableCell5.Weight = 0.21132785906866514
        '
        'tableCell6
        '
        Me.tableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.Degree")})
        Me.tableCell6.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell6.Name = "tableCell6"
        Me.tableCell6.StylePriority.UseFont = False
        Me.tableCell6.Text = "tableCell6"
        Me.tableCell6.Weight = 0.25514312102699127
        '
        'tableCell10
        '
        Me.tableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CurrencyName1")})
        Me.tableCell10.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell10.Name = "tableCell10"
        Me.tableCell10.StylePriority.UseFont = False
        Me.tableCell10.Text = "tableCell10"
        Me.tableCell10.Weight = 0.46854521905318827
        '
        'tableCell12
        '
        Me.tableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.BankAccountNo")})
        Me.tableCell12.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell12.Name = "tableCell12"
        Me.tableCell12.StylePriority.UseFont = False
        Me.tableCell12.Text = "tableCell12"
        Me.tableCell12.Weight = 0.55528272310744031
        '
        'tableCell14
        '
        Me.tableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.BankName")})
        Me.tableCell14.Font = New System.Drawing.Font("Times New Roman", 12.0!)
        Me.tableCell14.Name = "tableCell14"
        Me.tableCell14.StylePriority.UseFont = False
        Me.tableCell14.Text = "tableCell14"
        Me.tableCell14.Weight = 1.0691306518167307
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label1.LocationFloat = New DevExpress.Utils.PointFloat(613.8049!, 0.5000305!)
        Me.label1.Name = "label1"
        Me.label1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label1.SizeF = New System.Drawing.SizeF(122.8827!, 17.66666!)
        Me.label1.StylePriority.UseFont = False
        Me.label1.StylePriority.UseForeColor = False
        Me.label1.StylePriority.UseTextAlignment = False
        Me.label1.Text = "البيانات الشخصية"
        Me.label1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'line1
        '
        Me.line1.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.line1.LocationFloat = New DevExpress.Utils.PointFloat(735.6877!, 19.33335!)
        Me.line1.Name = "line1"
        Me.line1.SizeF = New System.Drawing.SizeF(3.0!, 142.2083!)
        '
        'line2
        '
        Me.line2.LocationFloat = New DevExpress.Utils.PointFloat(18.47898!, 18.16669!)
        Me.line2.Name = "line2"
        Me.line2.SizeF = New System.Drawing.SizeF(718.2084!, 2.874979!)
        '
        'line3
        '
        Me.line3.LineDirection = DevExpress.XtraReports.UI.LineDirection.Vertical
        Me.line3.LocationFloat = New DevExpress.Utils.PointFloat(17.31235!, 19.33335!)
        Me.line3.Name = "line3"
        Me.line3.SizeF = New System.Drawing.SizeF(3.083332!, 142.2083!)
        '
        'label15
        '
        Me.label15.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label15.LocationFloat = New DevExpress.Utils.PointFloat(255.4586!, 87.75011!)
        Me.label15.Name = "label15"
        Me.label15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label15.SizeF = New System.Drawing.SizeF(105.3135!, 17.66667!)
        Me.label15.StylePriority.UseFont = False
        Me.label15.StylePriority.UseForeColor = False
        Me.label15.StylePriority.UseTextAlignment = False
        Me.label15.Text = "المسمى الوظيفي"
        Me.label15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label17
        '
        Me.label17.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label17.LocationFloat = New DevExpress.Utils.PointFloat(642.1996!, 87.75011!)
        Me.label17.Name = "label17"
        Me.label17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label17.SizeF = New System.Drawing.SizeF(89.48792!, 17.66667!)
        Me.label17.StylePriority.UseFont = False
        Me.label17.StylePriority.UseForeColor = False
        Me.label17.StylePriority.UseTextAlignment = False
        Me.label17.Text = "تاريخ التوظيف"
        Me.label17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label13
        '
        Me.label13.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label13.LocationFloat = New DevExpress.Utils.PointFloat(241.917!, 109.5834!)
        Me.label13.Name = "label13"
        Me.label13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label13.SizeF = New System.Drawing.SizeF(118.8553!, 17.66667!)
        Me.label13.StylePriority.UseFont = False
        Me.label13.StylePriority.UseForeColor = False
        Me.label13.StylePriority.UseTextAlignment = False
        Me.label13.Text = "تاريخ إعتماد الراتب"
        Me.label13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label19
        '
        Me.label19.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label19.LocationFloat = New DevExpress.Utils.PointFloat(642.1996!, 109.5834!)
        Me.label19.Name = "label19"
        Me.label19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label19.SizeF = New System.Drawing.SizeF(89.48792!, 17.66666!)
        Me.label19.StylePriority.UseFont = False
        Me.label19.StylePriority.UseForeColor = False
        Me.label19.StylePriority.UseTextAlignment = False
        Me.label19.Text = "تاريخ الإحتساب"
        Me.label19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label4
        '
        Me.label4.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label4.LocationFloat = New DevExpress.Utils.PointFloat(642.1996!, 65.87511!)
        Me.label4.Name = "label4"
        Me.label4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label4.SizeF = New System.Drawing.SizeF(89.48792!, 17.66666!)
        Me.label4.StylePriority.UseFont = False
        Me.label4.StylePriority.UseForeColor = False
        Me.label4.StylePriority.UseTextAlignment = False
        Me.label4.Text = "إسم الموظف"
        Me.label4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel5
        '
        Me.XrLabel5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CalculatedDate", "{0:dd/MM/yyyy}")})
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(413.4182!, 109.5834!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(228.7814!, 17.66666!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseForeColor = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel4
        '
        Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.TenureDate", "{0:dd/MM/yyyy}")})
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(413.4182!, 87.75009!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(228.7814!, 17.66667!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseForeColor = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel3
        '
        Me.XrLabel3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.EmployeeName")})
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(413.4182!, 65.87509!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(228.7814!, 17.66665!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseForeColor = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel2
        '
        Me.XrLabel2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.EmployeeId")})
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(413.4182!, 43.70839!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(228.7814!, 17.66666!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseForeColor = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel1
        '
        Me.XrLabel1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.EmployeeNo")})
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(413.4182!, 21.04166!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(228.7814!, 17.66666!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseForeColor = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel10
        '
        Me.XrLabel10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.ApprovedDate", "{0:dd/MM/yyyy}")})
        Me.XrLabel10.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(21.70837!, 109.5834!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.Scripts.OnBeforePrint = "XrLabel10_BeforePrint"
        Me.XrLabel10.Scripts.OnTextChanged = "XrLabel10_TextChanged"
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(219.9604!, 17.66666!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseForeColor = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel9
        '
        Me.XrLabel9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.jobtitle")})
        Me.XrLabel9.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(21.70837!, 87.75009!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(219.9604!, 17.66667!)
        Me.XrLabel9.StylePriority.UseFont = False
        Me.XrLabel9.StylePriority.UseForeColor = False
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel8
        '
        Me.XrLabel8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.EmployeeSalaryType")})
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(21.70837!, 65.87509!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.Scripts.OnAfterPrint = "XrLabel8_AfterPrint"
        Me.XrLabel8.Scripts.OnBeforePrint = "XrLabel8_BeforePrint"
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(219.9604!, 17.66665!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.StylePriority.UseTextAlignment = False
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel7
        '
        Me.XrLabel7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.SupDepartmentName")})
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(21.70837!, 43.70839!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(219.9604!, 17.66666!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseForeColor = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel6
        '
        Me.XrLabel6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.SalaryMonth")})
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.XrLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(21.70837!, 21.04166!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(219.9604!, 17.66666!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseForeColor = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrLabel11
        '
        Me.XrLabel11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CurrencyRate1")})
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(242.6338!, 174.6667!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(121.1435!, 23.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UsePadding = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'table4
        '
        Me.table4.BorderColor = System.Drawing.Color.Black
        Me.table4.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.table4.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table4.LocationFloat = New DevExpress.Utils.PointFloat(18.47895!, 130.4583!)
        Me.table4.Name = "table4"
        Me.table4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow5})
        Me.table4.SizeF = New System.Drawing.SizeF(719.2086!, 31.08336!)
        Me.table4.StylePriority.UseBorderColor = False
        Me.table4.StylePriority.UseBorders = False
        Me.table4.StylePriority.UseFont = False
        '
        'tableRow5
        '
        Me.tableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell34, Me.tableCell30, Me.tableCell33, Me.tableCell27, Me.tableCell32, Me.tableCell28, Me.tableCell31, Me.tableCell29})
        Me.tableRow5.Name = "tableRow5"
        Me.tableRow5.StylePriority.UseTextAlignment = False
        Me.tableRow5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableRow5.Weight = 1.0R
        '
        'tableCell34
        '
        Me.tableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.CalculateHealthInsurance")})
        Me.tableCell34.Name = "tableCell34"
        Me.tableCell34.Scripts.OnBeforePrint = "tableCell34_BeforePrint_1"
        Me.tableCell34.Scripts.OnTextChanged = "tableCell34_TextChanged"
        Me.tableCell34.Text = "tableCell34"
        Me.tableCell34.Weight = 0.42075530425363267
        '
        'tableCell30
        '
        Me.tableCell30.Name = "tableCell30"
        Me.tableCell30.Text = "تأمين صحي"
        Me.tableCell30.Weight = 0.31995817629469175
        '
        'tableCell33
        '
        Me.tableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.UniversityStudentsNo")})
        Me.tableCell33.Name = "tableCell33"
        Me.tableCell33.Text = "tableCell33"
        Me.tableCell33.Weight = 0.24815019513254835
        '
        'tableCell27
        '
        Me.tableCell27.Name = "tableCell27"
        Me.tableCell27.Text = "طلاب جامعين"
        Me.tableCell27.Weight = 0.45198918004811206
        '
        'tableCell32
        '
        Me.tableCell32.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.ChildrensNo")})
        Me.tableCell32.Name = "tableCell32"
        Me.tableCell32.Text = "tableCell32"
        Me.tableCell32.Weight = 0.42872614013842652
        '
        'tableCell28
        '
        Me.tableCell28.Name = "tableCell28"
        Me.tableCell28.Text = "أبناء"
        Me.tableCell28.Weight = 0.37125864829041566
        '
        'tableCell31
        '
        Me.tableCell31.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.MaritalNo")})
        Me.tableCell31.Name = "tableCell31"
        Me.tableCell31.Text = "tableCell31"
        Me.tableCell31.Weight = 0.38267406056972591
        '
        'tableCell29
        '
        Me.tableCell29.Name = "tableCell29"
        Me.tableCell29.Text = "زوجة"
        Me.tableCell29.Weight = 0.37758582278583036
        '
        'XrLabel12
        '
        Me.XrLabel12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SalarySlipSP.SalryBeforeUpdate")})
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(21.61875!, 174.6667!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(97.69354!, 23.0!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UsePadding = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label35
        '
        Me.label35.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label35.LocationFloat = New DevExpress.Utils.PointFloat(119.3123!, 174.6667!)
        Me.label35.Name = "label35"
        Me.label35.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label35.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.label35.StylePriority.UseFont = False
        Me.label35.StylePriority.UseTextAlignment = False
        Me.label35.Text = ": الاجمالي قبل التعديل"
        Me.label35.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label33
        '
        Me.label33.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold)
        Me.label33.LocationFloat = New DevExpress.Utils.PointFloat(363.7772!, 174.6667!)
        Me.label33.Name = "label33"
        Me.label33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label33.SizeF = New System.Drawing.SizeF(72.91666!, 23.0!)
        Me.label33.StylePriority.UseFont = False
        Me.label33.StylePriority.UseTextAlignment = False
        Me.label33.Text = ": سعر التعديل"
        Me.label33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label30
        '
        Me.label30.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label30.LocationFloat = New DevExpress.Utils.PointFloat(277.4345!, 43.70838!)
        Me.label30.Name = "label30"
        Me.label30.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label30.SizeF = New System.Drawing.SizeF(83.33774!, 17.66666!)
        Me.label30.StylePriority.UseFont = False
        Me.label30.StylePriority.UseForeColor = False
        Me.label30.StylePriority.UseTextAlignment = False
        Me.label30.Text = "القسم"
        Me.label30.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label21
        '
        Me.label21.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label21.LocationFloat = New DevExpress.Utils.PointFloat(255.4586!, 21.04167!)
        Me.label21.Name = "label21"
        Me.label21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label21.SizeF = New System.Drawing.SizeF(105.3134!, 17.66666!)
        Me.label21.StylePriority.UseFont = False
        Me.label21.StylePriority.UseForeColor = False
        Me.label21.StylePriority.UseTextAlignment = False
        Me.label21.Text = "قسيمة راتب شهر"
        Me.label21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label11.LocationFloat = New DevExpress.Utils.PointFloat(255.4586!, 65.87511!)
        Me.label11.Name = "label11"
        Me.label11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label11.SizeF = New System.Drawing.SizeF(105.3135!, 17.66668!)
        Me.label11.StylePriority.UseFont = False
        Me.label11.StylePriority.UseForeColor = False
        Me.label11.StylePriority.UseTextAlignment = False
        Me.label11.Text = "نوع الراتب"
        Me.label11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label29
        '
        Me.label29.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label29.LocationFloat = New DevExpress.Utils.PointFloat(642.1996!, 43.70838!)
        Me.label29.Name = "label29"
        Me.label29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label29.SizeF = New System.Drawing.SizeF(89.48792!, 17.66666!)
        Me.label29.StylePriority.UseFont = False
        Me.label29.StylePriority.UseForeColor = False
        Me.label29.StylePriority.UseTextAlignment = False
        Me.label29.Text = "رقم الهوية"
        Me.label29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'label5
        '
        Me.label5.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.label5.LocationFloat = New DevExpress.Utils.PointFloat(642.1996!, 21.04167!)
        Me.label5.Name = "label5"
        Me.label5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label5.SizeF = New System.Drawing.SizeF(89.48792!, 17.66666!)
        Me.label5.StylePriority.UseFont = False
        Me.label5.StylePriority.UseForeColor = False
        Me.label5.StylePriority.UseTextAlignment = False
        Me.label5.Text = "رقم الموظف"
        Me.label5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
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
        'detailBand1
        '
        Me.detailBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.table3})
        Me.detailBand1.HeightF = 26.58335!
        Me.detailBand1.Name = "detailBand1"
        Me.detailBand1.SortFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("Order", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending), New DevExpress.XtraReports.UI.GroupField("Note", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        '
        'pageFooterBand1
        '
        Me.pageFooterBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel15, Me.XrLabel14, Me.label31, Me.label26, Me.pageInfo1, Me.pageInfo2})
        Me.pageFooterBand1.HeightF = 58.79166!
        Me.pageFooterBand1.Name = "pageFooterBand1"
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(219.3123!, 33.00003!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(395.8414!, 18.41667!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = "Acme Labs acme.example"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(219.3123!, 14.58333!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(395.8414!, 18.41667!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "Acme Labs"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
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
        'SalarySlipSPTableAdapter
        '
        Me.SalarySlipSPTableAdapter.ClearBeforeFill = True
        '
        'EmployeeNameParam
        '
        Me.EmployeeNameParam.Description = "الموظف"
        DynamicListLookUpSettings1.DataAdapter = Me.TblEmployeeTableAdapter21
        DynamicListLookUpSettings1.DataMember = "tblEmployee"
        DynamicListLookUpSettings1.DataSource = Me.SalarySlip_DS_SP1
        DynamicListLookUpSettings1.DisplayMember = "NativeName"
        DynamicListLookUpSettings1.ValueMember = "NativeName"
        Me.EmployeeNameParam.LookUpSettings = DynamicListLookUpSettings1
        Me.EmployeeNameParam.Name = "EmployeeNameParam"
        '
        'SalaryMonthParam
        '
        Me.SalaryMonthParam.Description = "الشهر"
        DynamicListLookUpSettings2.DataAdapter = Me.EmployeeSalaryHTableAdapter1
        DynamicListLookUpSettings2.DataMember = "EmployeeSalaryH"
        DynamicListLookUpSettings2.DataSource = Me.SalarySlip_DS_SP1
        DynamicListLookUpSettings2.DisplayMember = "SalaryMonth"
        DynamicListLookUpSettings2.ValueMember = "SalaryMonth"
        Me.SalaryMonthParam.LookUpSettings = DynamicListLookUpSettings2
        Me.SalaryMonthParam.Name = "SalaryMonthParam"
        Me.SalaryMonthParam.Type = GetType(Integer)
        Me.SalaryMonthParam.ValueInfo = "0"
        '
        'SubDepartmentParam
        '
        Me.SubDepartmentParam.Description = "القسم"
        DynamicListLookUpSettings3.DataAdapter = Me.SubDepartmentTableAdapter1
        DynamicListLookUpSettings3.DataMember = "SubDepartment"
        DynamicListLookUpSettings3.DataSource = Me.SalarySlip_DS_SP1
        DynamicListLookUpSettings3.DisplayMember = "NativeName"
        DynamicListLookUpSettings3.ValueMember = "NativeName"
        Me.SubDepartmentParam.LookUpSettings = DynamicListLookUpSettings3
        Me.SubDepartmentParam.Name = "SubDepartmentParam"
        '
        'HideVacations
        '
        Me.HideVacations.Description = "إخفاء الأجازات"
        Me.HideVacations.Name = "HideVacations"
        Me.HideVacations.Type = GetType(Boolean)
        Me.HideVacations.ValueInfo = "False"
        '
        'HideLoans
        '
        Me.HideLoans.Description = "إخفاء القروض"
        Me.HideLoans.Name = "HideLoans"
        Me.HideLoans.Type = GetType(Boolean)
        Me.HideLoans.ValueInfo = "False"
        '
        'HideSavingFund
        '
        Me.HideSavingFund.Description = "اخفاء صندوق التوفير"
        Me.HideSavingFund.Name = "HideSavingFund"
        Me.HideSavingFund.Type = GetType(Boolean)
        Me.HideSavingFund.ValueInfo = "False"
        '
        'SalarySlipSPReport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.detailBand1, Me.pageFooterBand1, Me.topMarginBand1, Me.bottomMarginBand1, Me.GroupHeader1, Me.GroupHeader2, Me.GroupFooter1})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.CalculatedLoans, Me.CurrenctLoans, Me.avgcurrrency, Me.salarybeforeupdate})
        Me.DataAdapter = Me.SalarySlipSPTableAdapter
        Me.DataMember = "SalarySlipSP"
        Me.DataSource = Me.SalarySlip_DS_SP1
        Me.DisplayName = "SalarySlipReportForEmployee"
        Me.DrawGrid = False
        Me.Extensions.Add("DataSerializationExtension", "XafReport")
        Me.Extensions.Add("DataEditorExtension", "XafReport")
        Me.Extensions.Add("ParameterEditorExtension", "XafReport")
        Me.Margins = New System.Drawing.Printing.Margins(42, 28, 33, 38)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.EmployeeNameParam, Me.SubDepartmentParam, Me.SalaryMonthParam, Me.HideVacations, Me.HideLoans, Me.HideSavingFund})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.ScriptsSource = resources.GetString("$this.ScriptsSource")
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.Title, Me.FieldCaption, Me.PageInfo, Me.DataField})
        Me.Version = "13.2"
        CType(Me.SalarySlip_DS_SP1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
