<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TimesEmployeeForSchools
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport Designer
    'It can be modified using the XtraReport Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimesEmployeeForSchools))
        Dim XrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings4 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings5 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.TblEmployeeTableAdapter = New HR.TimesEmployeeTableAdapters.tblEmployeeTableAdapter()
        Me.TimesEmployee1 = New HR.TimesEmployee()
        Me.BasicDefinitionObjectTableAdapter1 = New HR.TimesEmployeeTableAdapters.BasicDefinitionObjectTableAdapter()
        Me.BranchTableAdapter1 = New HR.TimesEmployeeTableAdapters.BranchTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell156 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell50 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell161 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell158 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell30 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell31 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell32 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell34 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell35 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell36 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell42 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell43 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell44 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.SP_SchoolsReportTableAdapter1 = New HR.TimesEmployeeTableAdapters.SP_SchoolsReportTableAdapter()
        Me.Year = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Month = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.XrTable5 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell166 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell164 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell165 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell162 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell163 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell171 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell169 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell167 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell168 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell173 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell172 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell174 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell177 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell175 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell176 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell179 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell178 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell180 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell170 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable6 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell110 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell111 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell112 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell113 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell114 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell115 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell116 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell117 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell118 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell102 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell100 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell101 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell99 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell107 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell105 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell106 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell154 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell109 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell108 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell119 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell120 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell121 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell122 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell123 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell124 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell125 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell126 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell127 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell128 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell129 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell130 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell131 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell132 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell133 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell134 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell135 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell136 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell137 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell138 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell139 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell140 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell141 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell142 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell143 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell144 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell145 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell146 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell147 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell148 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell149 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell150 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell151 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell152 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell153 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTable4 = New DevExpress.XtraReports.UI.XRTable()
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.XrTableCell103 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell98 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.XrTableCell104 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.label26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label25 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.Employee = New DevExpress.XtraReports.Parameters.Parameter()
        Me.subDepartment = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Branch = New DevExpress.XtraReports.Parameters.Parameter()
        CType(Me.TimesEmployee1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'TblEmployeeTableAdapter
        '
        Me.TblEmployeeTableAdapter.ClearBeforeFill = True
        '
        'TimesEmployee1
        '
        Me.TimesEmployee1.DataSetName = "TimesEmployee"
        Me.TimesEmployee1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'BasicDefinitionObjectTableAdapter1
        '
        Me.BasicDefinitionObjectTableAdapter1.ClearBeforeFill = True
        '
        'BranchTableAdapter1
        '
        Me.BranchTableAdapter1.ClearBeforeFill = True
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable1})
        resources.ApplyResources(Me.Detail, "Detail")
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrTable1
        '
        Me.XrTable1.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.XrTable1, "XrTable1")
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1})
        Me.XrTable1.StylePriority.UseBorders = False
        Me.XrTable1.StylePriority.UseFont = False
        Me.XrTable1.StylePriority.UseTextAlignment = False
        '
        'XrTableRow1
        '
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell7, Me.XrTableCell48, Me.XrTableCell9, Me.XrTableCell10, Me.XrTableCell156, Me.XrTableCell50, Me.XrTableCell45, Me.XrTableCell49, Me.XrTableCell161, Me.XrTableCell46, Me.XrTableCell158, Me.XrTableCell47, Me.XrTableCell51, Me.XrTableCell8, Me.XrTableCell11, Me.XrTableCell12, Me.XrTableCell13, Me.XrTableCell14, Me.XrTableCell15, Me.XrTableCell16, Me.XrTableCell17, Me.XrTableCell18, Me.XrTableCell19, Me.XrTableCell20, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell25, Me.XrTableCell26, Me.XrTableCell27, Me.XrTableCell28, Me.XrTableCell29, Me.XrTableCell30, Me.XrTableCell31, Me.XrTableCell32, Me.XrTableCell33, Me.XrTableCell34, Me.XrTableCell35, Me.XrTableCell36, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell41, Me.XrTableCell42, Me.XrTableCell43, Me.XrTableCell44})
        Me.XrTableRow1.Name = "XrTableRow1"
        resources.ApplyResources(Me.XrTableRow1, "XrTableRow1")
        '
        'XrTableCell1
        '
        Me.XrTableCell1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.BorrowVacation")})
        Me.XrTableCell1.Name = "XrTableCell1"
        resources.ApplyResources(Me.XrTableCell1, "XrTableCell1")
        '
        'XrTableCell2
        '
        Me.XrTableCell2.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.PrisonerVacation")})
        Me.XrTableCell2.Name = "XrTableCell2"
        resources.ApplyResources(Me.XrTableCell2, "XrTableCell2")
        '
        'XrTableCell3
        '
        Me.XrTableCell3.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.TransVacation")})
        Me.XrTableCell3.Name = "XrTableCell3"
        resources.ApplyResources(Me.XrTableCell3, "XrTableCell3")
        '
        'XrTableCell4
        '
        Me.XrTableCell4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.NotCheck")})
        Me.XrTableCell4.Name = "XrTableCell4"
        resources.ApplyResources(Me.XrTableCell4, "XrTableCell4")
        '
        'XrTableCell5
        '
        Me.XrTableCell5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.StudyVacation")})
        Me.XrTableCell5.Name = "XrTableCell5"
        resources.ApplyResources(Me.XrTableCell5, "XrTableCell5")
        '
        'XrTableCell6
        '
        Me.XrTableCell6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.EventsVacation")})
        Me.XrTableCell6.Name = "XrTableCell6"
        resources.ApplyResources(Me.XrTableCell6, "XrTableCell6")
        '
        'XrTableCell7
        '
        Me.XrTableCell7.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.Holiday")})
        Me.XrTableCell7.Name = "XrTableCell7"
        resources.ApplyResources(Me.XrTableCell7, "XrTableCell7")
        '
        'XrTableCell48
        '
        Me.XrTableCell48.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.HajVacation")})
        Me.XrTableCell48.Name = "XrTableCell48"
        resources.ApplyResources(Me.XrTableCell48, "XrTableCell48")
        '
        'XrTableCell9
        '
        Me.XrTableCell9.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.StopWorkVacation")})
        Me.XrTableCell9.Name = "XrTableCell9"
        resources.ApplyResources(Me.XrTableCell9, "XrTableCell9")
        '
        'XrTableCell10
        '
        Me.XrTableCell10.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.InTask")})
        Me.XrTableCell10.Name = "XrTableCell10"
        resources.ApplyResources(Me.XrTableCell10, "XrTableCell10")
        '
        'XrTableCell156
        '
        Me.XrTableCell156.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.CompensationVacation")})
        Me.XrTableCell156.Name = "XrTableCell156"
        resources.ApplyResources(Me.XrTableCell156, "XrTableCell156")
        '
        'XrTableCell50
        '
        Me.XrTableCell50.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.Deduction")})
        Me.XrTableCell50.Name = "XrTableCell50"
        resources.ApplyResources(Me.XrTableCell50, "XrTableCell50")
        '
        'XrTableCell45
        '
        Me.XrTableCell45.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.IncedantVacation")})
        Me.XrTableCell45.Name = "XrTableCell45"
        resources.ApplyResources(Me.XrTableCell45, "XrTableCell45")
        '
        'XrTableCell49
        '
        Me.XrTableCell49.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.motherhoodvacation")})
        Me.XrTableCell49.Name = "XrTableCell49"
        resources.ApplyResources(Me.XrTableCell49, "XrTableCell49")
        '
        'XrTableCell161
        '
        Me.XrTableCell161.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.NotPaiedVacation")})
        Me.XrTableCell161.Name = "XrTableCell161"
        resources.ApplyResources(Me.XrTableCell161, "XrTableCell161")
        '
        'XrTableCell46
        '
        Me.XrTableCell46.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.sickleave")})
        Me.XrTableCell46.Name = "XrTableCell46"
        resources.ApplyResources(Me.XrTableCell46, "XrTableCell46")
        '
        'XrTableCell158
        '
        Me.XrTableCell158.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.AnualVacation")})
        Me.XrTableCell158.Name = "XrTableCell158"
        resources.ApplyResources(Me.XrTableCell158, "XrTableCell158")
        '
        'XrTableCell47
        '
        Me.XrTableCell47.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.Late")})
        Me.XrTableCell47.Name = "XrTableCell47"
        resources.ApplyResources(Me.XrTableCell47, "XrTableCell47")
        '
        'XrTableCell51
        '
        Me.XrTableCell51.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.WorkDay")})
        Me.XrTableCell51.Name = "XrTableCell51"
        resources.ApplyResources(Me.XrTableCell51, "XrTableCell51")
        '
        'XrTableCell8
        '
        Me.XrTableCell8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.branch")})
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell8, "XrTableCell8")
        '
        'XrTableCell11
        '
        Me.XrTableCell11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.31")})
        resources.ApplyResources(Me.XrTableCell11, "XrTableCell11")
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.StylePriority.UseFont = False
        '
        'XrTableCell12
        '
        Me.XrTableCell12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.30")})
        resources.ApplyResources(Me.XrTableCell12, "XrTableCell12")
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.StylePriority.UseFont = False
        '
        'XrTableCell13
        '
        Me.XrTableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.29")})
        resources.ApplyResources(Me.XrTableCell13, "XrTableCell13")
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.StylePriority.UseFont = False
        '
        'XrTableCell14
        '
        Me.XrTableCell14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.28")})
        resources.ApplyResources(Me.XrTableCell14, "XrTableCell14")
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.StylePriority.UseFont = False
        '
        'XrTableCell15
        '
        Me.XrTableCell15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.27")})
        resources.ApplyResources(Me.XrTableCell15, "XrTableCell15")
        Me.XrTableCell15.Name = "XrTableCell15"
        Me.XrTableCell15.StylePriority.UseFont = False
        '
        'XrTableCell16
        '
        Me.XrTableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.26")})
        resources.ApplyResources(Me.XrTableCell16, "XrTableCell16")
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.StylePriority.UseFont = False
        '
        'XrTableCell17
        '
        Me.XrTableCell17.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.25")})
        resources.ApplyResources(Me.XrTableCell17, "XrTableCell17")
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.StylePriority.UseFont = False
        '
        'XrTableCell18
        '
        Me.XrTableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.24")})
        resources.ApplyResources(Me.XrTableCell18, "XrTableCell18")
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.StylePriority.UseFont = False
        '
        'XrTableCell19
        '
        Me.XrTableCell19.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.23")})
        resources.ApplyResources(Me.XrTableCell19, "XrTableCell19")
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.StylePriority.UseFont = False
        '
        'XrTableCell20
        '
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.22")})
        resources.ApplyResources(Me.XrTableCell20, "XrTableCell20")
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.StylePriority.UseFont = False
        '
        'XrTableCell21
        '
        Me.XrTableCell21.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.21")})
        resources.ApplyResources(Me.XrTableCell21, "XrTableCell21")
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.StylePriority.UseFont = False
        '
        'XrTableCell22
        '
        Me.XrTableCell22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.20")})
        resources.ApplyResources(Me.XrTableCell22, "XrTableCell22")
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.StylePriority.UseFont = False
        '
        'XrTableCell23
        '
        Me.XrTableCell23.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.19")})
        resources.ApplyResources(Me.XrTableCell23, "XrTableCell23")
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.StylePriority.UseFont = False
        '
        'XrTableCell24
        '
        Me.XrTableCell24.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.18")})
        resources.ApplyResources(Me.XrTableCell24, "XrTableCell24")
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.StylePriority.UseFont = False
        '
        'XrTableCell25
        '
        Me.XrTableCell25.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.17")})
        resources.ApplyResources(Me.XrTableCell25, "XrTableCell25")
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.StylePriority.UseFont = False
        '
        'XrTableCell26
        '
        Me.XrTableCell26.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.16")})
        resources.ApplyResources(Me.XrTableCell26, "XrTableCell26")
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.StylePriority.UseFont = False
        '
        'XrTableCell27
        '
        Me.XrTableCell27.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.15")})
        resources.ApplyResources(Me.XrTableCell27, "XrTableCell27")
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.StylePriority.UseFont = False
        '
        'XrTableCell28
        '
        Me.XrTableCell28.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.14")})
        resources.ApplyResources(Me.XrTableCell28, "XrTableCell28")
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.StylePriority.UseFont = False
        '
        'XrTableCell29
        '
        Me.XrTableCell29.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.13")})
        resources.ApplyResources(Me.XrTableCell29, "XrTableCell29")
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.StylePriority.UseFont = False
        '
        'XrTableCell30
        '
        Me.XrTableCell30.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.12")})
        resources.ApplyResources(Me.XrTableCell30, "XrTableCell30")
        Me.XrTableCell30.Name = "XrTableCell30"
        Me.XrTableCell30.StylePriority.UseFont = False
        '
        'XrTableCell31
        '
        Me.XrTableCell31.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.11")})
        resources.ApplyResources(Me.XrTableCell31, "XrTableCell31")
        Me.XrTableCell31.Name = "XrTableCell31"
        Me.XrTableCell31.StylePriority.UseFont = False
        '
        'XrTableCell32
        '
        Me.XrTableCell32.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.10")})
        resources.ApplyResources(Me.XrTableCell32, "XrTableCell32")
        Me.XrTableCell32.Name = "XrTableCell32"
        Me.XrTableCell32.StylePriority.UseFont = False
        '
        'XrTableCell33
        '
        Me.XrTableCell33.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.9")})
        resources.ApplyResources(Me.XrTableCell33, "XrTableCell33")
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.StylePriority.UseFont = False
        '
        'XrTableCell34
        '
        Me.XrTableCell34.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.8")})
        resources.ApplyResources(Me.XrTableCell34, "XrTableCell34")
        Me.XrTableCell34.Name = "XrTableCell34"
        Me.XrTableCell34.StylePriority.UseFont = False
        '
        'XrTableCell35
        '
        Me.XrTableCell35.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.7")})
        resources.ApplyResources(Me.XrTableCell35, "XrTableCell35")
        Me.XrTableCell35.Name = "XrTableCell35"
        Me.XrTableCell35.StylePriority.UseFont = False
        '
        'XrTableCell36
        '
        Me.XrTableCell36.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.6")})
        resources.ApplyResources(Me.XrTableCell36, "XrTableCell36")
        Me.XrTableCell36.Name = "XrTableCell36"
        Me.XrTableCell36.StylePriority.UseFont = False
        '
        'XrTableCell37
        '
        Me.XrTableCell37.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.5")})
        resources.ApplyResources(Me.XrTableCell37, "XrTableCell37")
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.StylePriority.UseFont = False
        '
        'XrTableCell38
        '
        Me.XrTableCell38.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.4")})
        resources.ApplyResources(Me.XrTableCell38, "XrTableCell38")
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.StylePriority.UseFont = False
        '
        'XrTableCell39
        '
        Me.XrTableCell39.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.3")})
        resources.ApplyResources(Me.XrTableCell39, "XrTableCell39")
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.StylePriority.UseFont = False
        '
        'XrTableCell40
        '
        Me.XrTableCell40.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.2")})
        resources.ApplyResources(Me.XrTableCell40, "XrTableCell40")
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.StylePriority.UseFont = False
        '
        'XrTableCell41
        '
        Me.XrTableCell41.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.1")})
        resources.ApplyResources(Me.XrTableCell41, "XrTableCell41")
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.StylePriority.UseFont = False
        '
        'XrTableCell42
        '
        Me.XrTableCell42.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.EmployeeName")})
        resources.ApplyResources(Me.XrTableCell42, "XrTableCell42")
        Me.XrTableCell42.Name = "XrTableCell42"
        Me.XrTableCell42.StylePriority.UseFont = False
        Me.XrTableCell42.StylePriority.UseTextAlignment = False
        '
        'XrTableCell43
        '
        Me.XrTableCell43.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SP_SchoolsReport.EmployeeId")})
        Me.XrTableCell43.Name = "XrTableCell43"
        resources.ApplyResources(Me.XrTableCell43, "XrTableCell43")
        '
        'XrTableCell44
        '
        Me.XrTableCell44.Name = "XrTableCell44"
        XrSummary1.Func = DevExpress.XtraReports.UI.SummaryFunc.RecordNumber
        XrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Report
        Me.XrTableCell44.Summary = XrSummary1
        resources.ApplyResources(Me.XrTableCell44, "XrTableCell44")
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1})
        resources.ApplyResources(Me.TopMargin, "TopMargin")
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'XrSubreport1
        '
        resources.ApplyResources(Me.XrSubreport1, "XrSubreport1")
        Me.XrSubreport1.Name = "XrSubreport1"
        '
        'BottomMargin
        '
        resources.ApplyResources(Me.BottomMargin, "BottomMargin")
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        '
        'ReportFooter
        '
        Me.ReportFooter.Expanded = False
        resources.ApplyResources(Me.ReportFooter, "ReportFooter")
        Me.ReportFooter.Name = "ReportFooter"
        '
        'SP_SchoolsReportTableAdapter1
        '
        Me.SP_SchoolsReportTableAdapter1.ClearBeforeFill = True
        '
        'Year
        '
        resources.ApplyResources(Me.Year, "Year")
        Me.Year.Name = "Year"
        Me.Year.Type = GetType(Short)
        Me.Year.ValueInfo = "0"
        '
        'Month
        '
        resources.ApplyResources(Me.Month, "Month")
        Me.Month.Name = "Month"
        Me.Month.Type = GetType(Short)
        Me.Month.ValueInfo = "0"
        '
        'ReportHeader
        '
        Me.ReportHeader.Expanded = False
        resources.ApplyResources(Me.ReportHeader, "ReportHeader")
        Me.ReportHeader.Name = "ReportHeader"
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrTable5, Me.XrTable6, Me.XrTable4})
        resources.ApplyResources(Me.PageHeader, "PageHeader")
        Me.PageHeader.Name = "PageHeader"
        '
        'XrTable5
        '
        Me.XrTable5.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.XrTable5, "XrTable5")
        Me.XrTable5.Name = "XrTable5"
        Me.XrTable5.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 3, 3, 100.0!)
        Me.XrTable5.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow5})
        Me.XrTable5.StylePriority.UseBorders = False
        Me.XrTable5.StylePriority.UseFont = False
        Me.XrTable5.StylePriority.UseForeColor = False
        Me.XrTable5.StylePriority.UsePadding = False
        Me.XrTable5.StylePriority.UseTextAlignment = False
        '
        'XrTableRow5
        '
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell166, Me.XrTableCell164, Me.XrTableCell165, Me.XrTableCell162, Me.XrTableCell163, Me.XrTableCell171, Me.XrTableCell169, Me.XrTableCell167, Me.XrTableCell168, Me.XrTableCell173, Me.XrTableCell172, Me.XrTableCell174, Me.XrTableCell177, Me.XrTableCell175, Me.XrTableCell176, Me.XrTableCell179, Me.XrTableCell178, Me.XrTableCell180, Me.XrTableCell170})
        Me.XrTableRow5.Name = "XrTableRow5"
        resources.ApplyResources(Me.XrTableRow5, "XrTableRow5")
        '
        'XrTableCell166
        '
        Me.XrTableCell166.Name = "XrTableCell166"
        resources.ApplyResources(Me.XrTableCell166, "XrTableCell166")
        '
        'XrTableCell164
        '
        Me.XrTableCell164.Name = "XrTableCell164"
        resources.ApplyResources(Me.XrTableCell164, "XrTableCell164")
        '
        'XrTableCell165
        '
        Me.XrTableCell165.Name = "XrTableCell165"
        resources.ApplyResources(Me.XrTableCell165, "XrTableCell165")
        '
        'XrTableCell162
        '
        Me.XrTableCell162.Name = "XrTableCell162"
        resources.ApplyResources(Me.XrTableCell162, "XrTableCell162")
        '
        'XrTableCell163
        '
        Me.XrTableCell163.Name = "XrTableCell163"
        resources.ApplyResources(Me.XrTableCell163, "XrTableCell163")
        '
        'XrTableCell171
        '
        Me.XrTableCell171.Name = "XrTableCell171"
        resources.ApplyResources(Me.XrTableCell171, "XrTableCell171")
        '
        'XrTableCell169
        '
        Me.XrTableCell169.Name = "XrTableCell169"
        resources.ApplyResources(Me.XrTableCell169, "XrTableCell169")
        '
        'XrTableCell167
        '
        Me.XrTableCell167.Name = "XrTableCell167"
        resources.ApplyResources(Me.XrTableCell167, "XrTableCell167")
        '
        'XrTableCell168
        '
        Me.XrTableCell168.Name = "XrTableCell168"
        resources.ApplyResources(Me.XrTableCell168, "XrTableCell168")
        '
        'XrTableCell173
        '
        Me.XrTableCell173.Name = "XrTableCell173"
        resources.ApplyResources(Me.XrTableCell173, "XrTableCell173")
        '
        'XrTableCell172
        '
        Me.XrTableCell172.Name = "XrTableCell172"
        resources.ApplyResources(Me.XrTableCell172, "XrTableCell172")
        '
        'XrTableCell174
        '
        Me.XrTableCell174.Name = "XrTableCell174"
        resources.ApplyResources(Me.XrTableCell174, "XrTableCell174")
        '
        'XrTableCell177
        '
        Me.XrTableCell177.Name = "XrTableCell177"
        resources.ApplyResources(Me.XrTableCell177, "XrTableCell177")
        '
        'XrTableCell175
        '
        Me.XrTableCell175.Name = "XrTableCell175"
        resources.ApplyResources(Me.XrTableCell175, "XrTableCell175")
        '
        'XrTableCell176
        '
        Me.XrTableCell176.Name = "XrTableCell176"
        resources.ApplyResources(Me.XrTableCell176, "XrTableCell176")
        '
        'XrTableCell179
        '
        Me.XrTableCell179.Name = "XrTableCell179"
        resources.ApplyResources(Me.XrTableCell179, "XrTableCell179")
        '
        'XrTableCell178
        '
        Me.XrTableCell178.Name = "XrTableCell178"
        resources.ApplyResources(Me.XrTableCell178, "XrTableCell178")
        '
        'XrTableCell180
        '
        Me.XrTableCell180.Name = "XrTableCell180"
        resources.ApplyResources(Me.XrTableCell180, "XrTableCell180")
        '
        'XrTableCell170
        '
        Me.XrTableCell170.Name = "XrTableCell170"
        Me.XrTableCell170.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell170, "XrTableCell170")
        '
        'XrTable6
        '
        Me.XrTable6.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
            Or DevExpress.XtraPrinting.BorderSide.Right) _
            Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        resources.ApplyResources(Me.XrTable6, "XrTable6")
        Me.XrTable6.Name = "XrTable6"
        Me.XrTable6.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 3, 3, 100.0!)
        Me.XrTable6.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow6})
        Me.XrTable6.StylePriority.UseBorders = False
        Me.XrTable6.StylePriority.UseFont = False
        Me.XrTable6.StylePriority.UseForeColor = False
        Me.XrTable6.StylePriority.UsePadding = False
        Me.XrTable6.StylePriority.UseTextAlignment = False
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell110, Me.XrTableCell111, Me.XrTableCell112, Me.XrTableCell113, Me.XrTableCell114, Me.XrTableCell115, Me.XrTableCell116, Me.XrTableCell117, Me.XrTableCell118, Me.XrTableCell102, Me.XrTableCell100, Me.XrTableCell101, Me.XrTableCell99, Me.XrTableCell107, Me.XrTableCell105, Me.XrTableCell106, Me.XrTableCell154, Me.XrTableCell109, Me.XrTableCell108, Me.XrTableCell119, Me.XrTableCell120, Me.XrTableCell121, Me.XrTableCell122, Me.XrTableCell123, Me.XrTableCell124, Me.XrTableCell125, Me.XrTableCell126, Me.XrTableCell127, Me.XrTableCell128, Me.XrTableCell129, Me.XrTableCell130, Me.XrTableCell131, Me.XrTableCell132, Me.XrTableCell133, Me.XrTableCell134, Me.XrTableCell135, Me.XrTableCell136, Me.XrTableCell137, Me.XrTableCell138, Me.XrTableCell139, Me.XrTableCell140, Me.XrTableCell141, Me.XrTableCell142, Me.XrTableCell143, Me.XrTableCell144, Me.XrTableCell145, Me.XrTableCell146, Me.XrTableCell147, Me.XrTableCell148, Me.XrTableCell149, Me.XrTableCell150, Me.XrTableCell151, Me.XrTableCell152, Me.XrTableCell153})
        Me.XrTableRow6.Name = "XrTableRow6"
        resources.ApplyResources(Me.XrTableRow6, "XrTableRow6")
        '
        'XrTableCell110
        '
        Me.XrTableCell110.Angle = 90.0!
        Me.XrTableCell110.Multiline = True
        Me.XrTableCell110.Name = "XrTableCell110"
        Me.XrTableCell110.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell110.StylePriority.UsePadding = False
        Me.XrTableCell110.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell110, "XrTableCell110")
        '
        'XrTableCell111
        '
        Me.XrTableCell111.Angle = 90.0!
        Me.XrTableCell111.Name = "XrTableCell111"
        Me.XrTableCell111.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell111.StylePriority.UsePadding = False
        Me.XrTableCell111.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell111, "XrTableCell111")
        '
        'XrTableCell112
        '
        Me.XrTableCell112.Angle = 90.0!
        Me.XrTableCell112.Name = "XrTableCell112"
        Me.XrTableCell112.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell112.StylePriority.UsePadding = False
        Me.XrTableCell112.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell112, "XrTableCell112")
        '
        'XrTableCell113
        '
        Me.XrTableCell113.Angle = 90.0!
        Me.XrTableCell113.Name = "XrTableCell113"
        Me.XrTableCell113.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell113.StylePriority.UsePadding = False
        Me.XrTableCell113.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell113, "XrTableCell113")
        '
        'XrTableCell114
        '
        Me.XrTableCell114.Angle = 90.0!
        Me.XrTableCell114.Name = "XrTableCell114"
        Me.XrTableCell114.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell114.StylePriority.UsePadding = False
        Me.XrTableCell114.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell114, "XrTableCell114")
        '
        'XrTableCell115
        '
        Me.XrTableCell115.Angle = 90.0!
        Me.XrTableCell115.Name = "XrTableCell115"
        Me.XrTableCell115.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell115.StylePriority.UsePadding = False
        Me.XrTableCell115.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell115, "XrTableCell115")
        '
        'XrTableCell116
        '
        Me.XrTableCell116.Angle = 90.0!
        Me.XrTableCell116.Name = "XrTableCell116"
        Me.XrTableCell116.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell116.StylePriority.UsePadding = False
        Me.XrTableCell116.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell116, "XrTableCell116")
        '
        'XrTableCell117
        '
        Me.XrTableCell117.Angle = 90.0!
        Me.XrTableCell117.Name = "XrTableCell117"
        Me.XrTableCell117.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell117.StylePriority.UsePadding = False
        Me.XrTableCell117.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell117, "XrTableCell117")
        '
        'XrTableCell118
        '
        Me.XrTableCell118.Angle = 90.0!
        Me.XrTableCell118.Name = "XrTableCell118"
        Me.XrTableCell118.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell118.StylePriority.UsePadding = False
        Me.XrTableCell118.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell118, "XrTableCell118")
        '
        'XrTableCell102
        '
        Me.XrTableCell102.Angle = 90.0!
        Me.XrTableCell102.Name = "XrTableCell102"
        Me.XrTableCell102.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell102.StylePriority.UsePadding = False
        Me.XrTableCell102.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell102, "XrTableCell102")
        '
        'XrTableCell100
        '
        Me.XrTableCell100.Angle = 90.0!
        Me.XrTableCell100.Name = "XrTableCell100"
        Me.XrTableCell100.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell100.StylePriority.UsePadding = False
        Me.XrTableCell100.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell100, "XrTableCell100")
        '
        'XrTableCell101
        '
        Me.XrTableCell101.Angle = 90.0!
        Me.XrTableCell101.Name = "XrTableCell101"
        Me.XrTableCell101.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell101.StylePriority.UsePadding = False
        Me.XrTableCell101.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell101, "XrTableCell101")
        '
        'XrTableCell99
        '
        Me.XrTableCell99.Angle = 90.0!
        Me.XrTableCell99.Name = "XrTableCell99"
        Me.XrTableCell99.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell99.StylePriority.UsePadding = False
        Me.XrTableCell99.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell99, "XrTableCell99")
        '
        'XrTableCell107
        '
        Me.XrTableCell107.Angle = 90.0!
        Me.XrTableCell107.Name = "XrTableCell107"
        Me.XrTableCell107.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell107.StylePriority.UsePadding = False
        Me.XrTableCell107.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell107, "XrTableCell107")
        '
        'XrTableCell105
        '
        Me.XrTableCell105.Angle = 90.0!
        Me.XrTableCell105.Name = "XrTableCell105"
        Me.XrTableCell105.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell105.StylePriority.UsePadding = False
        Me.XrTableCell105.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell105, "XrTableCell105")
        '
        'XrTableCell106
        '
        Me.XrTableCell106.Angle = 90.0!
        Me.XrTableCell106.Name = "XrTableCell106"
        Me.XrTableCell106.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell106.StylePriority.UsePadding = False
        Me.XrTableCell106.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell106, "XrTableCell106")
        '
        'XrTableCell154
        '
        Me.XrTableCell154.Angle = 90.0!
        Me.XrTableCell154.Name = "XrTableCell154"
        Me.XrTableCell154.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell154.StylePriority.UsePadding = False
        Me.XrTableCell154.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell154, "XrTableCell154")
        '
        'XrTableCell109
        '
        Me.XrTableCell109.Angle = 90.0!
        Me.XrTableCell109.Name = "XrTableCell109"
        Me.XrTableCell109.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell109.StylePriority.UsePadding = False
        Me.XrTableCell109.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell109, "XrTableCell109")
        '
        'XrTableCell108
        '
        Me.XrTableCell108.Angle = 90.0!
        Me.XrTableCell108.Name = "XrTableCell108"
        Me.XrTableCell108.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 7, 3, 100.0!)
        Me.XrTableCell108.StylePriority.UsePadding = False
        Me.XrTableCell108.StylePriority.UseTextAlignment = False
        resources.ApplyResources(Me.XrTableCell108, "XrTableCell108")
        '
        'XrTableCell119
        '
        resources.ApplyResources(Me.XrTableCell119, "XrTableCell119")
        Me.XrTableCell119.Name = "XrTableCell119"
        Me.XrTableCell119.StylePriority.UseFont = False
        Me.XrTableCell119.StylePriority.UseTextAlignment = False
        '
        'XrTableCell120
        '
        resources.ApplyResources(Me.XrTableCell120, "XrTableCell120")
        Me.XrTableCell120.Name = "XrTableCell120"
        Me.XrTableCell120.StylePriority.UseFont = False
        Me.XrTableCell120.StylePriority.UseTextAlignment = False
        '
        'XrTableCell121
        '
        resources.ApplyResources(Me.XrTableCell121, "XrTableCell121")
        Me.XrTableCell121.Name = "XrTableCell121"
        Me.XrTableCell121.StylePriority.UseFont = False
        Me.XrTableCell121.StylePriority.UseTextAlignment = False
        '
        'XrTableCell122
        '
        resources.ApplyResources(Me.XrTableCell122, "XrTableCell122")
        Me.XrTableCell122.Name = "XrTableCell122"
        Me.XrTableCell122.StylePriority.UseFont = False
        Me.XrTableCell122.StylePriority.UseTextAlignment = False
        '
        'XrTableCell123
        '
        resources.ApplyResources(Me.XrTableCell123, "XrTableCell123")
        Me.XrTableCell123.Name = "XrTableCell123"
        Me.XrTableCell123.StylePriority.UseFont = False
        Me.XrTableCell123.StylePriority.UseTextAlignment = False
        '
        'XrTableCell124
        '
        resources.ApplyResources(Me.XrTableCell124, "XrTableCell124")
        Me.XrTableCell124.Name = "XrTableCell124"
        Me.XrTableCell124.StylePriority.UseFont = False
        Me.XrTableCell124.StylePriority.UseTextAlignment = False
        '
        'XrTableCell125
        '
        resources.ApplyResources(Me.XrTableCell125, "XrTableCell125")
        Me.XrTableCell125.Name = "XrTableCell125"
        Me.XrTableCell125.StylePriority.UseFont = False
        Me.XrTableCell125.StylePriority.UseTextAlignment = False
        '
        'XrTableCell126
        '
        resources.ApplyResources(Me.XrTableCell126, "XrTableCell126")
        Me.XrTableCell126.Name = "XrTableCell126"
        Me.XrTableCell126.StylePriority.UseFont = False
        Me.XrTableCell126.StylePriority.UseTextAlignment = False
        '
        'XrTableCell127
        '
        resources.ApplyResources(Me.XrTableCell127, "XrTableCell127")
        Me.XrTableCell127.Name = "XrTableCell127"
        Me.XrTableCell127.StylePriority.UseFont = False
        Me.XrTableCell127.StylePriority.UseTextAlignment = False
        '
        'XrTableCell128
        '
        resources.ApplyResources(Me.XrTableCell128, "XrTableCell128")
        Me.XrTableCell128.Name = "XrTableCell128"
        Me.XrTableCell128.StylePriority.UseFont = False
        Me.XrTableCell128.StylePriority.UseTextAlignment = False
        '
        'XrTableCell129
        '
        resources.ApplyResources(Me.XrTableCell129, "XrTableCell129")
        Me.XrTableCell129.Name = "XrTableCell129"
        Me.XrTableCell129.StylePriority.UseFont = False
        Me.XrTableCell129.StylePriority.UseTextAlignment = False
        '
        'XrTableCell130
        '
        resources.ApplyResources(Me.XrTableCell130, "XrTableCell130")
        Me.XrTableCell130.Name = "XrTableCell130"
        Me.XrTableCell130.StylePriority.UseFont = False
        Me.XrTableCell130.StylePriority.UseTextAlignment = False
        '
        'XrTableCell131
        '
        resources.ApplyResources(Me.XrTableCell131, "XrTableCell131")
        Me.XrTableCell131.Name = "XrTableCell131"
        Me.XrTableCell131.StylePriority.UseFont = False
        Me.XrTableCell131.StylePriority.UseTextAlignment = False
        '
        'XrTableCell132
        '
        resources.ApplyResources(Me.XrTableCell132, "XrTableCell132")
        Me.XrTableCell132.Name = "XrTableCell132"
        Me.XrTableCell132.StylePriority.UseFont = False
        Me.XrTableCell132.StylePriority.UseTextAlignment = False
        '
        'XrTableCell133
        '
        resources.ApplyResources(Me.XrTableCell133, "XrTableCell133")
        Me.XrTableCell133.Name = "XrTableCell133"
        Me.XrTableCell133.StylePriority.UseFont = False
        Me.XrTableCell133.StylePriority.UseTextAlignment = False
        '
        'XrTableCell134
        '
        resources.ApplyResources(Me.XrTableCell134, "XrTableCell134")
        Me.XrTableCell134.Name = "XrTableCell134"
        Me.XrTableCell134.StylePriority.UseFont = False
        Me.XrTableCell134.StylePriority.UseTextAlignment = False
        '
        'XrTableCell135
        '
        resources.ApplyResources(Me.XrTableCell135, "XrTableCell135")
        Me.XrTableCell135.Name = "XrTableCell135"
        Me.XrTableCell135.StylePriority.UseFont = False
        Me.XrTableCell135.StylePriority.UseTextAlignment = False
        '
        'XrTableCell136
        '
        resources.ApplyResources(Me.XrTableCell136, "XrTableCell136")
        Me.XrTableCell136.Name = "XrTableCell136"
        Me.XrTableCell136.StylePriority.UseFont = False
        Me.XrTableCell136.StylePriority.UseTextAlignment = False
        '
        'XrTableCell137
        '
        resources.ApplyResources(Me.XrTableCell137, "XrTableCell137")
        Me.XrTableCell137.Name = "XrTableCell137"
        Me.XrTableCell137.StylePriority.UseFont = False
        Me.XrTableCell137.StylePriority.UseTextAlignment = False
        '
        'XrTableCell138
        '
        resources.ApplyResources(Me.XrTableCell138, "XrTableCell138")
        Me.XrTableCell138.Name = "XrTableCell138"
        Me.XrTableCell138.StylePriority.UseFont = False
        Me.XrTableCell138.StylePriority.UseTextAlignment = False
        '
        'XrTableCell139
        '
        resources.ApplyResources(Me.XrTableCell139, "XrTableCell139")
        Me.XrTableCell139.Name = "XrTableCell139"
        Me.XrTableCell139.StylePriority.UseFont = False
        Me.XrTableCell139.StylePriority.UseTextAlignment = False
        '
        'XrTableCell140
        '
        resources.ApplyResources(Me.XrTableCell140, "XrTableCell140")
        Me.XrTableCell140.Name = "XrTableCell140"
        Me.XrTableCell140.StylePriority.UseFont = False
        Me.XrTableCell140.StylePriority.UseTextAlignment = False
        '
        'XrTableCell141
        '
        resources.ApplyResources(Me.XrTableCell141, "XrTableCell141")
        Me.XrTableCell141.Name = "XrTableCell141"
        Me.XrTableCell141.StylePriority.UseFont = False
        Me.XrTableCell141.StylePriority.UseTextAlignment = False
        '
        'XrTableCell142
        '
        resources.ApplyResources(Me.XrTableCell142, "XrTableCell142")
        Me.XrTableCell142.Name = "XrTableCell142"
        Me.XrTableCell142.StylePriority.UseFont = False
        Me.XrTableCell142.StylePriority.UseTextAlignment = False
        '
        'XrTableCell143
        '
        resources.ApplyResources(Me.XrTableCell143, "XrTableCell143")
        Me.XrTableCell143.Name = "XrTableCell143"
        Me.XrTableCell143.StylePriority.UseFont = False
        Me.XrTableCell143.StylePriority.UseTextAlignment = False
        '
        'XrTableCell144
        '
        resources.ApplyResources(Me.XrTableCell144, "XrTableCell144")
        Me.XrTableCell144.Name = "XrTableCell144"
        Me.XrTableCell144.StylePriority.UseFont = False
        Me.XrTableCell144.StylePriority.UseTextAlignment = False
        '
        'XrTableCell145
        '
        resources.ApplyResources(Me.XrTableCell145, "XrTableCell145")
        Me.XrTableCell145.Name = "XrTableCell145"
        Me.XrTableCell145.StylePriority.UseFont = False
        Me.XrTableCell145.StylePriority.UseTextAlignment = False
        '
        'XrTableCell146
        '
        resources.ApplyResources(Me.XrTableCell146, "XrTableCell146")
        Me.XrTableCell146.Name = "XrTableCell146"
        Me.XrTableCell146.StylePriority.UseFont = False
        Me.XrTableCell146.StylePriority.UseTextAlignment = False
        '
        'XrTableCell147
        '
        resources.ApplyResources(Me.XrTableCell147, "XrTableCell147")
        Me.XrTableCell147.Name = "XrTableCell147"
        Me.XrTableCell147.StylePriority.UseFont = False
        Me.XrTableCell147.StylePriority.UseTextAlignment = False
        '
        'XrTableCell148
        '
        resources.ApplyResources(Me.XrTableCell148, "XrTableCell148")
        Me.XrTableCell148.Name = "XrTableCell148"
        Me.XrTableCell148.StylePriority.UseFont = False
        Me.XrTableCell148.StylePriority.UseTextAlignment = False
        '
        'XrTableCell149
        '
        resources.ApplyResources(Me.XrTableCell149, "XrTableCell149")
        Me.XrTableCell149.Name = "XrTableCell149"
        Me.XrTableCell149.StylePriority.UseFont = False
        Me.XrTableCell149.StylePriority.UseTextAlignment = False
        '
        'XrTableCell150
        '
        resources.ApplyResources(Me.XrTableCell150, "XrTableCell150")
        Me.XrTableCell150.Name = "XrTableCell150"
        Me.XrTableCell150.StylePriority.UseFont = False
        Me.XrTableCell150.StylePriority.UseTextAlignment = False
        '
        'XrTableCell151
        '
        resources.ApplyResources(Me.XrTableCell151, "XrTableCell151")
        Me.XrTableCell151.Name = "XrTableCell151"
        Me.XrTableCell151.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 5, 3, 3, 100.0!)
        Me.XrTableCell151.StylePriority.UseFont = False
        Me.XrTableCell151.StylePriority.UsePadding = False
        Me.XrTableCell151.StylePriority.UseTextAlignment = False
        '
        'XrTableCell152
        '
        resources.ApplyResources(Me.XrTableCell152, "XrTableCell152")
        Me.XrTableCell152.Name = "XrTableCell152"
        Me.XrTableCell152.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 2, 3, 3, 100.0!)
        Me.XrTableCell152.StylePriority.UseFont = False
        Me.XrTableCell152.StylePriority.UsePadding = False
        Me.XrTableCell152.StylePriority.UseTextAlignment = False
        '
        'XrTableCell153
        '
        resources.ApplyResources(Me.XrTableCell153, "XrTableCell153")
        Me.XrTableCell153.Name = "XrTableCell153"
        Me.XrTableCell153.StylePriority.UseFont = False
        Me.XrTableCell153.StylePriority.UseTextAlignment = False
        '
        'XrTable4
        '
        Me.XrTable4.Borders = DevExpress.XtraPrinting.BorderSide.None
        resources.ApplyResources(Me.XrTable4, "XrTable4")
        Me.XrTable4.Name = "XrTable4"
        Me.XrTable4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 3, 3, 100.0!)
        Me.XrTable4.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow4})
        Me.XrTable4.StylePriority.UseBorders = False
        Me.XrTable4.StylePriority.UsePadding = False
        Me.XrTable4.StylePriority.UseTextAlignment = False
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell103, Me.XrTableCell98, Me.XrTableCell104})
        Me.XrTableRow4.Name = "XrTableRow4"
        resources.ApplyResources(Me.XrTableRow4, "XrTableRow4")
        '
        'XrTableCell103
        '
        Me.XrTableCell103.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.Year, "Text", "")})
        resources.ApplyResources(Me.XrTableCell103, "XrTableCell103")
        Me.XrTableCell103.Name = "XrTableCell103"
        Me.XrTableCell103.StylePriority.UseFont = False
        Me.XrTableCell103.StylePriority.UseTextAlignment = False
        '
        'XrTableCell98
        '
        resources.ApplyResources(Me.XrTableCell98, "XrTableCell98")
        Me.XrTableCell98.Name = "XrTableCell98"
        Me.XrTableCell98.StylePriority.UseFont = False
        Me.XrTableCell98.StylePriority.UseTextAlignment = False
        '
        'XrTableCell104
        '
        Me.XrTableCell104.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.Month, "Text", "{0:#,#}")})
        resources.ApplyResources(Me.XrTableCell104, "XrTableCell104")
        Me.XrTableCell104.Name = "XrTableCell104"
        Me.XrTableCell104.StylePriority.UseFont = False
        Me.XrTableCell104.StylePriority.UseTextAlignment = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.label26, Me.label25, Me.XrPageInfo2, Me.XrPageInfo1})
        resources.ApplyResources(Me.PageFooter, "PageFooter")
        Me.PageFooter.Name = "PageFooter"
        '
        'label26
        '
        resources.ApplyResources(Me.label26, "label26")
        Me.label26.Name = "label26"
        Me.label26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label26.StylePriority.UseFont = False
        Me.label26.StylePriority.UseTextAlignment = False
        '
        'label25
        '
        resources.ApplyResources(Me.label25, "label25")
        Me.label25.Name = "label25"
        Me.label25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label25.StylePriority.UseFont = False
        Me.label25.StylePriority.UseTextAlignment = False
        '
        'XrPageInfo2
        '
        resources.ApplyResources(Me.XrPageInfo2, "XrPageInfo2")
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.StylePriority.UseTextAlignment = False
        '
        'XrPageInfo1
        '
        resources.ApplyResources(Me.XrPageInfo1, "XrPageInfo1")
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        '
        'Employee
        '
        resources.ApplyResources(Me.Employee, "Employee")
        DynamicListLookUpSettings1.DataAdapter = Me.TblEmployeeTableAdapter
        DynamicListLookUpSettings1.DataMember = "tblEmployee"
        DynamicListLookUpSettings1.DataSource = Me.TimesEmployee1
        DynamicListLookUpSettings1.DisplayMember = "NativeName"
        DynamicListLookUpSettings1.ValueMember = "NativeName"
        Me.Employee.LookUpSettings = DynamicListLookUpSettings1
        Me.Employee.Name = "Employee"
        '
        'subDepartment
        '
        resources.ApplyResources(Me.subDepartment, "subDepartment")
        DynamicListLookUpSettings4.DataAdapter = Me.BasicDefinitionObjectTableAdapter1
        DynamicListLookUpSettings4.DataMember = "BasicDefinitionObject"
        DynamicListLookUpSettings4.DataSource = Me.TimesEmployee1
        DynamicListLookUpSettings4.DisplayMember = "Subdepartment"
        DynamicListLookUpSettings4.ValueMember = "Oid"
        Me.subDepartment.LookUpSettings = DynamicListLookUpSettings4
        Me.subDepartment.Name = "subDepartment"
        '
        'Branch
        '
        resources.ApplyResources(Me.Branch, "Branch")
        DynamicListLookUpSettings5.DataAdapter = Me.BranchTableAdapter1
        DynamicListLookUpSettings5.DataMember = "Branch"
        DynamicListLookUpSettings5.DataSource = Me.TimesEmployee1
        DynamicListLookUpSettings5.DisplayMember = "NativeName"
        DynamicListLookUpSettings5.ValueMember = "Oid"
        Me.Branch.LookUpSettings = DynamicListLookUpSettings5
        Me.Branch.Name = "Branch"
        '
        'TimesEmployeeForSchools
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportFooter, Me.ReportHeader, Me.PageHeader, Me.PageFooter})
        Me.DataAdapter = Me.SP_SchoolsReportTableAdapter1
        Me.DataMember = "SP_SchoolsReport"
        Me.DataSource = Me.TimesEmployee1
        resources.ApplyResources(Me, "$this")
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.Year, Me.Month, Me.Branch, Me.Employee, Me.subDepartment})
        Me.ShowPrintMarginsWarning = False
        Me.Version = "13.2"
        CType(Me.TimesEmployee1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents TimesEmployee1 As TimesEmployee
    Friend WithEvents TblEmployeeTableAdapter As HR.TimesEmployeeTableAdapters.tblEmployeeTableAdapter
    Friend WithEvents SP_SchoolsReportTableAdapter1 As HR.TimesEmployeeTableAdapters.SP_SchoolsReportTableAdapter
    Friend WithEvents Year As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Month As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrTable1 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell2 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell7 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell9 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell11 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell12 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell13 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell14 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell17 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell18 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell19 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell20 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell21 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell22 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell23 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell24 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell25 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell26 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell27 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell28 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell29 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell30 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell31 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell32 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell33 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell35 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell37 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell38 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell39 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell40 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell41 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell42 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell43 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents XrTable4 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow4 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell103 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell98 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell104 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell156 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell161 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell158 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable5 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow5 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell166 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell164 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell165 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell162 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell163 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell167 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell168 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell170 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTable6 As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow6 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell110 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell111 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell112 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell113 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell114 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell115 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell116 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell117 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell118 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell102 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell100 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell101 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell99 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell107 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell105 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell106 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell154 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell109 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell108 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell119 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell120 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell121 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell122 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell123 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell124 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell125 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell126 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell127 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell128 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell129 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell130 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell131 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell132 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell133 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell134 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell135 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell136 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell137 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell138 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell139 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell140 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell141 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell142 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell143 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell144 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell145 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell146 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell147 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell148 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell149 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell150 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell151 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell152 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell153 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell171 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell169 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell173 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell172 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell174 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell177 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell175 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell176 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell179 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell178 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell180 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell48 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell10 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell50 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell45 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell49 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell46 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell47 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell8 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell51 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents label26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents Employee As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents subDepartment As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents BasicDefinitionObjectTableAdapter1 As HR.TimesEmployeeTableAdapters.BasicDefinitionObjectTableAdapter
    Friend WithEvents BranchTableAdapter1 As HR.TimesEmployeeTableAdapters.BranchTableAdapter
    Friend WithEvents Branch As DevExpress.XtraReports.Parameters.Parameter
End Class
