<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportTotalSalaryAndDeduction
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.TotalSalaryDataSet1 = New HR.TotalSalaryDataSet()
        Me.TestSPTableAdapter = New HR.TotalSalaryDataSetTableAdapters.TestSPTableAdapter()
        Me.XrPivotGrid2 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.pivotGridField1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField3 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.pivotGridField2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        CType(Me.TotalSalaryDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TotalSalaryDataSet1
        '
        Me.TotalSalaryDataSet1.DataSetName = "TotalSalaryDataSet"
        Me.TotalSalaryDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TestSPTableAdapter
        '
        Me.TestSPTableAdapter.ClearBeforeFill = True
        '
        'XrPivotGrid2
        '
        Me.XrPivotGrid2.DataMember = "TestSP"
        Me.XrPivotGrid2.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField2, Me.pivotGridField1, Me.pivotGridField2, Me.XrPivotGridField1, Me.XrPivotGridField3})
        Me.XrPivotGrid2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPivotGrid2.Name = "XrPivotGrid2"
        Me.XrPivotGrid2.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid2.SizeF = New System.Drawing.SizeF(782.1667!, 90.0!)
        Me.XrPivotGrid2.StylesPrint.FieldValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(214, Byte), Integer))
        Me.XrPivotGrid2.StylesPrint.FieldValue.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.XrPivotGrid2.StylesPrint.FieldValue.ForeColor = System.Drawing.Color.Black
        Me.XrPivotGrid2.StylesPrint.FieldValue.Options.UseBackColor = True
        Me.XrPivotGrid2.StylesPrint.FieldValue.Options.UseFont = True
        Me.XrPivotGrid2.StylesPrint.FieldValue.Options.UseForeColor = True
        Me.XrPivotGrid2.StylesPrint.FieldValue.Options.UseTextAlignment = True
        Me.XrPivotGrid2.StylesPrint.FieldValue.TextAlignment = DevExpress.Utils.HorzAlignment.Center
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField2.AreaIndex = 0
        Me.XrPivotGridField2.Caption = "ملاحظات"
        Me.XrPivotGridField2.FieldName = "Note"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        Me.XrPivotGridField2.SortMode = DevExpress.XtraPivotGrid.PivotSortMode.None
        '
        'pivotGridField1
        '
        Me.pivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.pivotGridField1.AreaIndex = 1
        Me.pivotGridField1.FieldName = "Order"
        Me.pivotGridField1.Name = "pivotGridField1"
        Me.pivotGridField1.SortMode = DevExpress.XtraPivotGrid.PivotSortMode.Value
        Me.pivotGridField1.Visible = False
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField1.AreaIndex = 1
        Me.XrPivotGridField1.Caption = "الموظف"
        Me.XrPivotGridField1.FieldName = "EmployeeName"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField3.AreaIndex = 0
        Me.XrPivotGridField3.Caption = "القيمة"
        Me.XrPivotGridField3.EmptyCellText = "0"
        Me.XrPivotGridField3.EmptyValueText = "0"
        Me.XrPivotGridField3.FieldName = "TransAmount"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid2})
        Me.ReportFooter.Name = "ReportFooter"
        '
        'pivotGridField2
        '
        Me.pivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.pivotGridField2.AreaIndex = 0
        Me.pivotGridField2.Caption = "القسم"
        Me.pivotGridField2.FieldName = "SupDepartmentName"
        Me.pivotGridField2.Name = "pivotGridField2"
        '
        'ReportTotalSalaryAndDeduction
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportFooter})
        Me.DataAdapter = Me.TestSPTableAdapter
        Me.DataMember = "TestSP"
        Me.DataSource = Me.TotalSalaryDataSet1
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(51, 64, 100, 100)
        Me.PageHeight = 827
        Me.PageWidth = 1169
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "13.1"
        CType(Me.TotalSalaryDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents TotalSalaryDataSet1 As HR.TotalSalaryDataSet
    Friend WithEvents TestSPTableAdapter As HR.TotalSalaryDataSetTableAdapters.TestSPTableAdapter
    Friend WithEvents XrPivotGrid2 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField3 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents pivotGridField1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents pivotGridField2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
End Class
