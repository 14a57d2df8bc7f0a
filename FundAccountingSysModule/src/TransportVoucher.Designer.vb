<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransportVoucher
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Visual Basic Report Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Visual Basic Report Designer
    'It can be modified using the Visual Basic Report Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim StaticListLookUpSettings1 As DevExpress.XtraReports.Parameters.StaticListLookUpSettings = New DevExpress.XtraReports.Parameters.StaticListLookUpSettings()
        Me.DataTable1TableAdapter1 = New FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.DataTable1TableAdapter()
        Me.TrasnportVoucherDataSet1 = New FundAccountingSys.Module.TrasnportVoucherDataSet()
        Me.TblCostCenterTableAdapter1 = New FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.tblCostCenterTableAdapter()
        Me.DataTable2TableAdapter1 = New FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.DataTable2TableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TransportVoucherDReportTableAdapter1 = New FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.TransportVoucherDReportTableAdapter()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.Munic = New DevExpress.XtraReports.Parameters.Parameter()
        Me.CostCenter = New DevExpress.XtraReports.Parameters.Parameter()
        Me.LandFill = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ReportType = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Amount = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Quantity = New DevExpress.XtraReports.Parameters.Parameter()
        Me.GroupHeader1 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.LandFilllPivot = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.TransportVoucherDReportTableAdapter2 = New FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.TransportVoucherDReportTableAdapter()
        Me.TrasnportVoucherDataSet2 = New FundAccountingSys.Module.TrasnportVoucherDataSet()
        Me.XrPivotGridField11 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField12 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField13 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField14 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField15 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField16 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField17 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField18 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField19 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField20 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField22 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.CarPivot = New DevExpress.XtraReports.UI.XRPivotGrid()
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
        Me.XrPivotGridField21 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.MunicPivot = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.fieldLandFill1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldQuantity1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldPrice1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldMonthInDetail1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldDriver1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldAmount1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCar1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldMunic1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldLandFillName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldMunicName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.fieldCarName1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrLabel15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel14 = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me.TrasnportVoucherDataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrasnportVoucherDataSet2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'DataTable1TableAdapter1
        '
        Me.DataTable1TableAdapter1.ClearBeforeFill = True
        '
        'TrasnportVoucherDataSet1
        '
        Me.TrasnportVoucherDataSet1.DataSetName = "TrasnportVoucherDataSet"
        Me.TrasnportVoucherDataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TblCostCenterTableAdapter1
        '
        Me.TblCostCenterTableAdapter1.ClearBeforeFill = True
        '
        'DataTable2TableAdapter1
        '
        Me.DataTable2TableAdapter1.ClearBeforeFill = True
        '
        'Detail
        '
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TransportVoucherDReportTableAdapter1
        '
        Me.TransportVoucherDReportTableAdapter1.ClearBeforeFill = True
        '
        'TopMargin
        '
        Me.TopMargin.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1})
        Me.TopMargin.HeightF = 175.7917!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrSubreport1
        '
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(21.25004!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(855.2083!, 150.0!)
        '
        'XrLabel5
        '
        Me.XrLabel5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.FromDate, "Text", "{0:dd/MM/yyyy}")})
        Me.XrLabel5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.LocationFloat = New DevExpress.Utils.PointFloat(690.4166!, 78.45831!)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel5.StylePriority.UseFont = False
        Me.XrLabel5.StylePriority.UseTextAlignment = False
        Me.XrLabel5.Text = "XrLabel5"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'FromDate
        '
        Me.FromDate.Description = "من تاريخ"
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        Me.FromDate.ValueInfo = "08/31/2015 12:14:27"
        '
        'XrLabel4
        '
        Me.XrLabel4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding(Me.ToDate, "Text", "{0:dd/MM/yyyy}")})
        Me.XrLabel4.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.LocationFloat = New DevExpress.Utils.PointFloat(145.8333!, 78.45831!)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel4.StylePriority.UseFont = False
        Me.XrLabel4.StylePriority.UseTextAlignment = False
        Me.XrLabel4.Text = "XrLabel4"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'ToDate
        '
        Me.ToDate.Description = "الى تاريخ"
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        Me.ToDate.ValueInfo = "08/31/2015 12:15:00"
        '
        'XrLabel3
        '
        Me.XrLabel3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(245.8333!, 78.45831!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(79.79169!, 23.0!)
        Me.XrLabel3.StylePriority.UseFont = False
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = ":الى تاريخ"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel2
        '
        Me.XrLabel2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(790.4166!, 78.45831!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(79.79169!, 23.0!)
        Me.XrLabel2.StylePriority.UseFont = False
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = ": من تاريخ"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel1
        '
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(252.9029!, 10.00001!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(517.3055!, 43.83334!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "كشف سند اجمالي"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'BottomMargin
        '
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Munic
        '
        Me.Munic.Description = "البلدية"
        DynamicListLookUpSettings1.DataAdapter = Me.DataTable1TableAdapter1
        DynamicListLookUpSettings1.DataMember = "DataTable1"
        DynamicListLookUpSettings1.DataSource = Me.TrasnportVoucherDataSet1
        DynamicListLookUpSettings1.DisplayMember = "NativeName"
        DynamicListLookUpSettings1.ValueMember = "SerialNo"
        Me.Munic.LookUpSettings = DynamicListLookUpSettings1
        Me.Munic.Name = "Munic"
        Me.Munic.Type = GetType(Integer)
        Me.Munic.ValueInfo = "0"
        '
        'CostCenter
        '
        Me.CostCenter.Description = "السيارة"
        DynamicListLookUpSettings2.DataAdapter = Me.TblCostCenterTableAdapter1
        DynamicListLookUpSettings2.DataMember = "tblCostCenter"
        DynamicListLookUpSettings2.DataSource = Me.TrasnportVoucherDataSet1
        DynamicListLookUpSettings2.DisplayMember = "CostCenterNativeName"
        DynamicListLookUpSettings2.ValueMember = "SerialNo"
        Me.CostCenter.LookUpSettings = DynamicListLookUpSettings2
        Me.CostCenter.Name = "CostCenter"
        Me.CostCenter.Type = GetType(Integer)
        Me.CostCenter.ValueInfo = "0"
        '
        'LandFill
        '
        Me.LandFill.Description = "المكب"
        DynamicListLookUpSettings3.DataAdapter = Me.DataTable2TableAdapter1
        DynamicListLookUpSettings3.DataMember = "DataTable2"
        DynamicListLookUpSettings3.DataSource = Me.TrasnportVoucherDataSet1
        DynamicListLookUpSettings3.DisplayMember = "NativeName"
        DynamicListLookUpSettings3.ValueMember = "SerialNo"
        Me.LandFill.LookUpSettings = DynamicListLookUpSettings3
        Me.LandFill.Name = "LandFill"
        Me.LandFill.Type = GetType(Integer)
        Me.LandFill.ValueInfo = "0"
        '
        'ReportType
        '
        Me.ReportType.Description = "نوع التقرير"
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue("1", "تقرير بلدية"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue("2", "تقرير سيارة"))
        StaticListLookUpSettings1.LookUpValues.Add(New DevExpress.XtraReports.Parameters.LookUpValue("3", "تقرير مكب"))
        Me.ReportType.LookUpSettings = StaticListLookUpSettings1
        Me.ReportType.Name = "ReportType"
        '
        'Amount
        '
        Me.Amount.Description = "مبلغ"
        Me.Amount.Name = "Amount"
        Me.Amount.Type = GetType(Boolean)
        Me.Amount.ValueInfo = "False"
        '
        'Quantity
        '
        Me.Quantity.Description = "الكمية"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.Type = GetType(Boolean)
        Me.Quantity.ValueInfo = "False"
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.LandFilllPivot, Me.CarPivot, Me.MunicPivot})
        Me.GroupHeader1.HeightF = 169.7917!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'LandFilllPivot
        '
        Me.LandFilllPivot.DataAdapter = Me.TransportVoucherDReportTableAdapter2
        Me.LandFilllPivot.DataMember = "TransportVoucherDReport"
        Me.LandFilllPivot.DataSource = Me.TrasnportVoucherDataSet2
        Me.LandFilllPivot.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField11, Me.XrPivotGridField12, Me.XrPivotGridField13, Me.XrPivotGridField14, Me.XrPivotGridField15, Me.XrPivotGridField16, Me.XrPivotGridField17, Me.XrPivotGridField18, Me.XrPivotGridField19, Me.XrPivotGridField20, Me.XrPivotGridField22})
        Me.LandFilllPivot.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 100.0!)
        Me.LandFilllPivot.Name = "LandFilllPivot"
        Me.LandFilllPivot.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.LandFilllPivot.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.LandFilllPivot.OptionsPrint.PrintUnusedFilterFields = False
        Me.LandFilllPivot.SizeF = New System.Drawing.SizeF(215.0!, 50.0!)
        '
        'TransportVoucherDReportTableAdapter2
        '
        Me.TransportVoucherDReportTableAdapter2.ClearBeforeFill = True
        '
        'TrasnportVoucherDataSet2
        '
        Me.TrasnportVoucherDataSet2.DataSetName = "TrasnportVoucherDataSet"
        Me.TrasnportVoucherDataSet2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'XrPivotGridField11
        '
        Me.XrPivotGridField11.AreaIndex = 0
        Me.XrPivotGridField11.Caption = "Land Fill"
        Me.XrPivotGridField11.FieldName = "LandFill"
        Me.XrPivotGridField11.Name = "XrPivotGridField11"
        '
        'XrPivotGridField12
        '
        Me.XrPivotGridField12.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField12.AreaIndex = 0
        Me.XrPivotGridField12.Caption = "الكمية"
        Me.XrPivotGridField12.FieldName = "Quantity"
        Me.XrPivotGridField12.Name = "XrPivotGridField12"
        '
        'XrPivotGridField13
        '
        Me.XrPivotGridField13.AreaIndex = 1
        Me.XrPivotGridField13.Caption = "Price"
        Me.XrPivotGridField13.FieldName = "Price"
        Me.XrPivotGridField13.Name = "XrPivotGridField13"
        '
        'XrPivotGridField14
        '
        Me.XrPivotGridField14.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField14.AreaIndex = 0
        Me.XrPivotGridField14.Caption = "الشهر"
        Me.XrPivotGridField14.FieldName = "MonthInDetail"
        Me.XrPivotGridField14.Name = "XrPivotGridField14"
        '
        'XrPivotGridField15
        '
        Me.XrPivotGridField15.AreaIndex = 2
        Me.XrPivotGridField15.Caption = "Driver"
        Me.XrPivotGridField15.FieldName = "Driver"
        Me.XrPivotGridField15.Name = "XrPivotGridField15"
        '
        'XrPivotGridField16
        '
        Me.XrPivotGridField16.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField16.AreaIndex = 1
        Me.XrPivotGridField16.Caption = "المبلغ"
        Me.XrPivotGridField16.FieldName = "Amount"
        Me.XrPivotGridField16.Name = "XrPivotGridField16"
        '
        'XrPivotGridField17
        '
        Me.XrPivotGridField17.AreaIndex = 3
        Me.XrPivotGridField17.Caption = "Car"
        Me.XrPivotGridField17.FieldName = "Car"
        Me.XrPivotGridField17.Name = "XrPivotGridField17"
        '
        'XrPivotGridField18
        '
        Me.XrPivotGridField18.AreaIndex = 4
        Me.XrPivotGridField18.Caption = "Munic"
        Me.XrPivotGridField18.FieldName = "Munic"
        Me.XrPivotGridField18.Name = "XrPivotGridField18"
        '
        'XrPivotGridField19
        '
        Me.XrPivotGridField19.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField19.AreaIndex = 0
        Me.XrPivotGridField19.Caption = "المكب"
        Me.XrPivotGridField19.FieldName = "LandFillName"
        Me.XrPivotGridField19.Name = "XrPivotGridField19"
        '
        'XrPivotGridField20
        '
        Me.XrPivotGridField20.AreaIndex = 5
        Me.XrPivotGridField20.Caption = "Munic Name"
        Me.XrPivotGridField20.FieldName = "MunicName"
        Me.XrPivotGridField20.Name = "XrPivotGridField20"
        '
        'XrPivotGridField22
        '
        Me.XrPivotGridField22.AreaIndex = 6
        Me.XrPivotGridField22.Caption = "Car Name"
        Me.XrPivotGridField22.FieldName = "CarName"
        Me.XrPivotGridField22.Name = "XrPivotGridField22"
        '
        'CarPivot
        '
        Me.CarPivot.DataAdapter = Me.TransportVoucherDReportTableAdapter2
        Me.CarPivot.DataMember = "TransportVoucherDReport"
        Me.CarPivot.DataSource = Me.TrasnportVoucherDataSet2
        Me.CarPivot.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9, Me.XrPivotGridField10, Me.XrPivotGridField21})
        Me.CarPivot.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 50.0!)
        Me.CarPivot.Name = "CarPivot"
        Me.CarPivot.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.CarPivot.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.CarPivot.OptionsPrint.PrintUnusedFilterFields = False
        Me.CarPivot.SizeF = New System.Drawing.SizeF(215.0!, 50.0!)
        '
        'XrPivotGridField1
        '
        Me.XrPivotGridField1.AreaIndex = 0
        Me.XrPivotGridField1.Caption = "Land Fill"
        Me.XrPivotGridField1.FieldName = "LandFill"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        '
        'XrPivotGridField2
        '
        Me.XrPivotGridField2.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField2.AreaIndex = 0
        Me.XrPivotGridField2.Caption = "الكمية"
        Me.XrPivotGridField2.FieldName = "Quantity"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        '
        'XrPivotGridField3
        '
        Me.XrPivotGridField3.AreaIndex = 1
        Me.XrPivotGridField3.Caption = "Price"
        Me.XrPivotGridField3.FieldName = "Price"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        '
        'XrPivotGridField4
        '
        Me.XrPivotGridField4.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField4.AreaIndex = 0
        Me.XrPivotGridField4.Caption = "الشهر"
        Me.XrPivotGridField4.FieldName = "MonthInDetail"
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        '
        'XrPivotGridField5
        '
        Me.XrPivotGridField5.AreaIndex = 2
        Me.XrPivotGridField5.Caption = "Driver"
        Me.XrPivotGridField5.FieldName = "Driver"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        '
        'XrPivotGridField6
        '
        Me.XrPivotGridField6.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField6.AreaIndex = 1
        Me.XrPivotGridField6.Caption = "المبلغ"
        Me.XrPivotGridField6.FieldName = "Amount"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        '
        'XrPivotGridField7
        '
        Me.XrPivotGridField7.AreaIndex = 3
        Me.XrPivotGridField7.Caption = "Car"
        Me.XrPivotGridField7.FieldName = "Car"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        '
        'XrPivotGridField8
        '
        Me.XrPivotGridField8.AreaIndex = 4
        Me.XrPivotGridField8.Caption = "Munic"
        Me.XrPivotGridField8.FieldName = "Munic"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        '
        'XrPivotGridField9
        '
        Me.XrPivotGridField9.AreaIndex = 5
        Me.XrPivotGridField9.Caption = "Land Fill Name"
        Me.XrPivotGridField9.FieldName = "LandFillName"
        Me.XrPivotGridField9.Name = "XrPivotGridField9"
        '
        'XrPivotGridField10
        '
        Me.XrPivotGridField10.AreaIndex = 6
        Me.XrPivotGridField10.Caption = "Munic Name"
        Me.XrPivotGridField10.FieldName = "MunicName"
        Me.XrPivotGridField10.Name = "XrPivotGridField10"
        '
        'XrPivotGridField21
        '
        Me.XrPivotGridField21.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField21.AreaIndex = 0
        Me.XrPivotGridField21.Caption = "السيارة"
        Me.XrPivotGridField21.FieldName = "CarName"
        Me.XrPivotGridField21.Name = "XrPivotGridField21"
        '
        'MunicPivot
        '
        Me.MunicPivot.DataAdapter = Me.TransportVoucherDReportTableAdapter2
        Me.MunicPivot.DataMember = "TransportVoucherDReport"
        Me.MunicPivot.DataSource = Me.TrasnportVoucherDataSet2
        Me.MunicPivot.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.fieldLandFill1, Me.fieldQuantity1, Me.fieldPrice1, Me.fieldMonthInDetail1, Me.fieldDriver1, Me.fieldAmount1, Me.fieldCar1, Me.fieldMunic1, Me.fieldLandFillName1, Me.fieldMunicName1, Me.fieldCarName1})
        Me.MunicPivot.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.MunicPivot.Name = "MunicPivot"
        Me.MunicPivot.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.MunicPivot.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.MunicPivot.OptionsPrint.PrintUnusedFilterFields = False
        Me.MunicPivot.SizeF = New System.Drawing.SizeF(215.0!, 50.0!)
        '
        'fieldLandFill1
        '
        Me.fieldLandFill1.AreaIndex = 0
        Me.fieldLandFill1.FieldName = "LandFill"
        Me.fieldLandFill1.Name = "fieldLandFill1"
        '
        'fieldQuantity1
        '
        Me.fieldQuantity1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldQuantity1.AreaIndex = 0
        Me.fieldQuantity1.Caption = "الكمية"
        Me.fieldQuantity1.FieldName = "Quantity"
        Me.fieldQuantity1.Name = "fieldQuantity1"
        '
        'fieldPrice1
        '
        Me.fieldPrice1.AreaIndex = 1
        Me.fieldPrice1.FieldName = "Price"
        Me.fieldPrice1.Name = "fieldPrice1"
        '
        'fieldMonthInDetail1
        '
        Me.fieldMonthInDetail1.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.fieldMonthInDetail1.AreaIndex = 0
        Me.fieldMonthInDetail1.Caption = "الشهر"
        Me.fieldMonthInDetail1.FieldName = "MonthInDetail"
        Me.fieldMonthInDetail1.Name = "fieldMonthInDetail1"
        '
        'fieldDriver1
        '
        Me.fieldDriver1.AreaIndex = 2
        Me.fieldDriver1.FieldName = "Driver"
        Me.fieldDriver1.Name = "fieldDriver1"
        '
        'fieldAmount1
        '
        Me.fieldAmount1.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.fieldAmount1.AreaIndex = 1
        Me.fieldAmount1.Caption = "المبلغ"
        Me.fieldAmount1.FieldName = "Amount"
        Me.fieldAmount1.Name = "fieldAmount1"
        '
        'fieldCar1
        '
        Me.fieldCar1.AreaIndex = 3
        Me.fieldCar1.FieldName = "Car"
        Me.fieldCar1.Name = "fieldCar1"
        '
        'fieldMunic1
        '
        Me.fieldMunic1.AreaIndex = 4
        Me.fieldMunic1.FieldName = "Munic"
        Me.fieldMunic1.Name = "fieldMunic1"
        '
        'fieldLandFillName1
        '
        Me.fieldLandFillName1.AreaIndex = 5
        Me.fieldLandFillName1.FieldName = "LandFillName"
        Me.fieldLandFillName1.Name = "fieldLandFillName1"
        '
        'fieldMunicName1
        '
        Me.fieldMunicName1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.fieldMunicName1.AreaIndex = 0
        Me.fieldMunicName1.Caption = "البلدية"
        Me.fieldMunicName1.FieldName = "MunicName"
        Me.fieldMunicName1.Name = "fieldMunicName1"
        '
        'fieldCarName1
        '
        Me.fieldCarName1.AreaIndex = 6
        Me.fieldCarName1.FieldName = "CarName"
        Me.fieldCarName1.Name = "fieldCarName1"
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel8, Me.XrPageInfo2, Me.XrPageInfo3, Me.XrLabel9, Me.XrPageInfo1})
        Me.PageFooter.HeightF = 26.04167!
        Me.PageFooter.Name = "PageFooter"
        '
        'XrLabel8
        '
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 6.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(344.3542!, 0.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(115.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        '
        'XrPageInfo2
        '
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        '
        'XrPageInfo3
        '
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(165.1875!, 0.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(179.1666!, 23.0!)
        '
        'XrLabel9
        '
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(461.4375!, 0.0!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(195.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "شركة المثال للبرمجيات"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrPageInfo1
        '
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(790.0!, 0.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'XrLabel6
        '
        Me.XrLabel6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.LocationFloat = New DevExpress.Utils.PointFloat(509.3749!, 78.45831!)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.SizeF = New System.Drawing.SizeF(79.79169!, 23.0!)
        Me.XrLabel6.StylePriority.UseFont = False
        Me.XrLabel6.StylePriority.UseTextAlignment = False
        Me.XrLabel6.Text = ": نوع التقرير"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel7
        '
        Me.XrLabel7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.LocationFloat = New DevExpress.Utils.PointFloat(406.6667!, 78.45831!)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel7.StylePriority.UseFont = False
        Me.XrLabel7.StylePriority.UseTextAlignment = False
        Me.XrLabel7.Text = "XrLabel7"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel10
        '
        Me.XrLabel10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.LocationFloat = New DevExpress.Utils.PointFloat(770.2083!, 131.2083!)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel10.StylePriority.UseFont = False
        Me.XrLabel10.StylePriority.UseTextAlignment = False
        Me.XrLabel10.Text = ":البلدية"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel14, Me.XrLabel13, Me.XrLabel12, Me.XrLine1, Me.XrLabel15, Me.XrLabel11, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel10, Me.XrLabel1})
        Me.ReportHeader.HeightF = 205.2083!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrLine1
        '
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(65.00006!, 172.2083!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(855.2083!, 23.0!)
        '
        'XrLabel15
        '
        Me.XrLabel15.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel15.LocationFloat = New DevExpress.Utils.PointFloat(225.625!, 131.2083!)
        Me.XrLabel15.Name = "XrLabel15"
        Me.XrLabel15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel15.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel15.StylePriority.UseFont = False
        Me.XrLabel15.StylePriority.UseTextAlignment = False
        Me.XrLabel15.Text = ":المكب"
        Me.XrLabel15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel11
        '
        Me.XrLabel11.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.LocationFloat = New DevExpress.Utils.PointFloat(489.1667!, 131.2083!)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrLabel11.StylePriority.UseFont = False
        Me.XrLabel11.StylePriority.UseTextAlignment = False
        Me.XrLabel11.Text = ":السيارة"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel12
        '
        Me.XrLabel12.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel12.LocationFloat = New DevExpress.Utils.PointFloat(620.2083!, 131.2083!)
        Me.XrLabel12.Name = "XrLabel12"
        Me.XrLabel12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 96.0!)
        Me.XrLabel12.SizeF = New System.Drawing.SizeF(150.0!, 22.99998!)
        Me.XrLabel12.StylePriority.UseFont = False
        Me.XrLabel12.StylePriority.UseTextAlignment = False
        Me.XrLabel12.Text = "XrLabel12"
        Me.XrLabel12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel13
        '
        Me.XrLabel13.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel13.LocationFloat = New DevExpress.Utils.PointFloat(344.3542!, 131.2083!)
        Me.XrLabel13.Name = "XrLabel13"
        Me.XrLabel13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel13.SizeF = New System.Drawing.SizeF(144.8124!, 22.99998!)
        Me.XrLabel13.StylePriority.UseFont = False
        Me.XrLabel13.StylePriority.UseTextAlignment = False
        Me.XrLabel13.Text = "XrLabel12"
        Me.XrLabel13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'XrLabel14
        '
        Me.XrLabel14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel14.LocationFloat = New DevExpress.Utils.PointFloat(65.00006!, 131.2083!)
        Me.XrLabel14.Name = "XrLabel14"
        Me.XrLabel14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel14.SizeF = New System.Drawing.SizeF(160.625!, 22.99998!)
        Me.XrLabel14.StylePriority.UseFont = False
        Me.XrLabel14.StylePriority.UseTextAlignment = False
        Me.XrLabel14.Text = "XrLabel12"
        Me.XrLabel14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'TransportVoucher
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.GroupHeader1, Me.GroupFooter1, Me.PageFooter, Me.ReportHeader})
        Me.DataAdapter = Me.TransportVoucherDReportTableAdapter2
        Me.DataMember = "TransportVoucherDReport"
        Me.DataSource = Me.TrasnportVoucherDataSet2
        Me.Landscape = True
        Me.Margins = New System.Drawing.Printing.Margins(51, 51, 176, 100)
        Me.PageHeight = 850
        Me.PageWidth = 1100
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.Munic, Me.CostCenter, Me.LandFill, Me.ReportType, Me.Amount, Me.Quantity})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.Version = "13.2"
        CType(Me.TrasnportVoucherDataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrasnportVoucherDataSet2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents DataTable1TableAdapter1 As FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.DataTable1TableAdapter
    Friend WithEvents DataTable2TableAdapter1 As FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.DataTable2TableAdapter
    Friend WithEvents TblCostCenterTableAdapter1 As FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.tblCostCenterTableAdapter
    Friend WithEvents TransportVoucherDReportTableAdapter1 As FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.TransportVoucherDReportTableAdapter
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Munic As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents TrasnportVoucherDataSet1 As FundAccountingSys.Module.TrasnportVoucherDataSet
    Friend WithEvents CostCenter As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents LandFill As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ReportType As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Amount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Quantity As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents TrasnportVoucherDataSet2 As FundAccountingSys.Module.TrasnportVoucherDataSet
    Friend WithEvents TransportVoucherDReportTableAdapter2 As FundAccountingSys.Module.TrasnportVoucherDataSetTableAdapters.TransportVoucherDReportTableAdapter
    Friend WithEvents MunicPivot As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents fieldLandFill1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldPrice1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldMonthInDetail1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldDriver1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCar1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldMunic1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldLandFillName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldMunicName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldCarName1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents LandFilllPivot As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents CarPivot As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents fieldQuantity1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents fieldAmount1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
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
    Friend WithEvents XrPivotGridField21 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField11 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField12 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField13 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField14 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField15 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField16 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField17 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField18 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField19 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField20 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField22 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents XrLabel15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents XrLabel14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel12 As DevExpress.XtraReports.UI.XRLabel
End Class
