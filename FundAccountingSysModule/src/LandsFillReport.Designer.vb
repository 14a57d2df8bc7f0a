<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
partial class LandsFillReport
   Inherits DevExpress.XtraReports.UI.XtraReport

   'XtraReport overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing AndAlso components IsNot Nothing Then
         components.Dispose()
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Required by the XtraReport designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the XtraReport designer
   'It can be modified using the XtraReport designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Dim DynamicListLookUpSettings2 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings1 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Dim DynamicListLookUpSettings3 As DevExpress.XtraReports.Parameters.DynamicListLookUpSettings = New DevExpress.XtraReports.Parameters.DynamicListLookUpSettings()
        Me.CarParameterTableAdapter1 = New FundAccountingSys.Module.LandFillDSTableAdapters.CarParameterTableAdapter()
        Me.LandFillDS1 = New FundAccountingSys.Module.LandFillDS()
        Me.LandFillParameterTableAdapter1 = New FundAccountingSys.Module.LandFillDSTableAdapters.LandFillParameterTableAdapter()
        Me.MunicipalityParameterTableAdapter1 = New FundAccountingSys.Module.LandFillDSTableAdapters.MunicipalityParameterTableAdapter()
        Me.CostCenterParamaterTableAdapter1 = New FundAccountingSys.Module.AccountBalanceDSTableAdapters.CostCenterParamaterTableAdapter()
        Me.SectorParameterTableAdapter1 = New FundAccountingSys.Module.AccountBalanceDSTableAdapters.SectorParameterTableAdapter()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.XrSubreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.CarLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.DateLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel39 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel38 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel42 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel41 = New DevExpress.XtraReports.UI.XRLabel()
        Me.LandFillLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel45 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel44 = New DevExpress.XtraReports.UI.XRLabel()
        Me.MunicipalityLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.ShowMunicipality = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.SP_TransportVoucher_CarStatement_ReportTableAdapter = New FundAccountingSys.Module.LandFillDSTableAdapters.SP_TransportVoucher_CarStatement_ReportTableAdapter()
        Me.SP_TransportVoucher_CarStatement_ReportTableAdapter1 = New FundAccountingSys.Module.LandFillDSTableAdapters.SP_TransportVoucher_CarStatement_ReportTableAdapter()
        Me.LandFillDS2 = New FundAccountingSys.Module.LandFillDS()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine()
        Me.XrPageInfo2 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrPageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FromDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.ToDate = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Car = New DevExpress.XtraReports.Parameters.Parameter()
        Me.LandFill = New DevExpress.XtraReports.Parameters.Parameter()
        Me.Municipality = New DevExpress.XtraReports.Parameters.Parameter()
        Me.HideMunicipality = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.XrPivotGrid1 = New DevExpress.XtraReports.UI.XRPivotGrid()
        Me.XrPivotGridField1 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField2 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField3 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField4 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField5 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField6 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField7 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField8 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        Me.XrPivotGridField9 = New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField()
        CType(Me.LandFillDS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LandFillDS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        'CarParameterTableAdapter1
        Me.CarParameterTableAdapter1.ClearBeforeFill = True
        'LandFillDS1
        Me.LandFillDS1.DataSetName = "LandFillDS"
        Me.LandFillDS1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        'LandFillParameterTableAdapter1
        Me.LandFillParameterTableAdapter1.ClearBeforeFill = True
        'MunicipalityParameterTableAdapter1
        Me.MunicipalityParameterTableAdapter1.ClearBeforeFill = True
        'CostCenterParamaterTableAdapter1
        Me.CostCenterParamaterTableAdapter1.ClearBeforeFill = True
        'SectorParameterTableAdapter1
        Me.SectorParameterTableAdapter1.ClearBeforeFill = True
        'Detail
        Me.Detail.Expanded = False
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        'TopMargin
        Me.TopMargin.HeightF = 50.0!
        Me.TopMargin.Name = "TopMargin"
        Me.TopMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.TopMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        'BottomMargin
        Me.BottomMargin.HeightF = 50.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.BottomMargin.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.BottomMargin.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        'ReportHeader
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrSubreport1, Me.CarLabel, Me.DateLabel, Me.XrLabel3, Me.XrLabel2, Me.XrLabel39, Me.XrLabel38, Me.XrLabel42, Me.XrLabel41, Me.LandFillLabel, Me.XrLabel45, Me.XrLabel44, Me.MunicipalityLabel, Me.XrLabel1})
        Me.ReportHeader.HeightF = 260.8196!
        Me.ReportHeader.Name = "ReportHeader"
        'XrSubreport1
        Me.XrSubreport1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrSubreport1.Name = "XrSubreport1"
        Me.XrSubreport1.SizeF = New System.Drawing.SizeF(829.0!, 108.4167!)
        'CarLabel
        Me.CarLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CarLabel.LocationFloat = New DevExpress.Utils.PointFloat(518.0417!, 185.25!)
        Me.CarLabel.Name = "CarLabel"
        Me.CarLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.CarLabel.SizeF = New System.Drawing.SizeF(216.9583!, 23.0!)
        Me.CarLabel.StylePriority.UseFont = False
        Me.CarLabel.StylePriority.UseTextAlignment = False
        Me.CarLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'DateLabel
        Me.DateLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.DateLabel.LocationFloat = New DevExpress.Utils.PointFloat(417.6945!, 162.25!)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.DateLabel.SizeF = New System.Drawing.SizeF(317.3055!, 23.0!)
        Me.DateLabel.StylePriority.UseFont = False
        Me.DateLabel.StylePriority.UseTextAlignment = False
        Me.DateLabel.Text = "Label5"
        Me.DateLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel3
        Me.XrLabel3.LocationFloat = New DevExpress.Utils.PointFloat(743.4169!, 185.25!)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel3.StylePriority.UseTextAlignment = False
        Me.XrLabel3.Text = "السيارة"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel2
        Me.XrLabel2.LocationFloat = New DevExpress.Utils.PointFloat(743.4169!, 162.25!)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel2.StylePriority.UseTextAlignment = False
        Me.XrLabel2.Text = "الفترة"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel39
        Me.XrLabel39.LocationFloat = New DevExpress.Utils.PointFloat(735.9999!, 185.4863!)
        Me.XrLabel39.Name = "XrLabel39"
        Me.XrLabel39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel39.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel39.StylePriority.UseTextAlignment = False
        Me.XrLabel39.Text = ":"
        Me.XrLabel39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel38
        Me.XrLabel38.LocationFloat = New DevExpress.Utils.PointFloat(735.9999!, 162.2502!)
        Me.XrLabel38.Name = "XrLabel38"
        Me.XrLabel38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel38.SizeF = New System.Drawing.SizeF(6.458374!, 23.0!)
        Me.XrLabel38.StylePriority.UseTextAlignment = False
        Me.XrLabel38.Text = ":"
        Me.XrLabel38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel42
        Me.XrLabel42.LocationFloat = New DevExpress.Utils.PointFloat(735.9999!, 208.4863!)
        Me.XrLabel42.Name = "XrLabel42"
        Me.XrLabel42.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel42.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel42.StylePriority.UseTextAlignment = False
        Me.XrLabel42.Text = ":"
        Me.XrLabel42.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel41
        Me.XrLabel41.LocationFloat = New DevExpress.Utils.PointFloat(743.4169!, 208.25!)
        Me.XrLabel41.Name = "XrLabel41"
        Me.XrLabel41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel41.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel41.StylePriority.UseTextAlignment = False
        Me.XrLabel41.Text = "المكب"
        Me.XrLabel41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'LandFillLabel
        Me.LandFillLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LandFillLabel.LocationFloat = New DevExpress.Utils.PointFloat(518.0418!, 208.25!)
        Me.LandFillLabel.Name = "LandFillLabel"
        Me.LandFillLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.LandFillLabel.SizeF = New System.Drawing.SizeF(216.9583!, 22.99997!)
        Me.LandFillLabel.StylePriority.UseFont = False
        Me.LandFillLabel.StylePriority.UseTextAlignment = False
        Me.LandFillLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel45
        Me.XrLabel45.LocationFloat = New DevExpress.Utils.PointFloat(735.9989!, 231.4863!)
        Me.XrLabel45.Name = "XrLabel45"
        Me.XrLabel45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel45.SizeF = New System.Drawing.SizeF(6.45813!, 23.0!)
        Me.XrLabel45.StylePriority.UseTextAlignment = False
        Me.XrLabel45.Text = ":"
        Me.XrLabel45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel44
        Me.XrLabel44.LocationFloat = New DevExpress.Utils.PointFloat(743.4159!, 231.25!)
        Me.XrLabel44.Name = "XrLabel44"
        Me.XrLabel44.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel44.SizeF = New System.Drawing.SizeF(77.54163!, 23.0!)
        Me.XrLabel44.StylePriority.UseTextAlignment = False
        Me.XrLabel44.Text = "البلدية"
        Me.XrLabel44.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'MunicipalityLabel
        Me.MunicipalityLabel.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.MunicipalityLabel.LocationFloat = New DevExpress.Utils.PointFloat(518.0415!, 231.25!)
        Me.MunicipalityLabel.Name = "MunicipalityLabel"
        Me.MunicipalityLabel.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.MunicipalityLabel.SizeF = New System.Drawing.SizeF(216.9586!, 23.00003!)
        Me.MunicipalityLabel.StylePriority.UseFont = False
        Me.MunicipalityLabel.StylePriority.UseTextAlignment = False
        Me.MunicipalityLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        'XrLabel1
        Me.XrLabel1.Font = New System.Drawing.Font("Times New Roman", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 112.5!)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.SizeF = New System.Drawing.SizeF(517.3055!, 43.83334!)
        Me.XrLabel1.StylePriority.UseFont = False
        Me.XrLabel1.StylePriority.UseTextAlignment = False
        Me.XrLabel1.Text = "تفاصيل الحركات"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        'ShowMunicipality
        Me.ShowMunicipality.Expanded = False
        Me.ShowMunicipality.HeightF = 128.125!
        Me.ShowMunicipality.Name = "ShowMunicipality"
        'SP_TransportVoucher_CarStatement_ReportTableAdapter
        Me.SP_TransportVoucher_CarStatement_ReportTableAdapter.ClearBeforeFill = True
        'SP_TransportVoucher_CarStatement_ReportTableAdapter1
        Me.SP_TransportVoucher_CarStatement_ReportTableAdapter1.ClearBeforeFill = True
        'LandFillDS2
        Me.LandFillDS2.DataSetName = "LandFillDS"
        Me.LandFillDS2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        'PageFooter
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPageInfo1, Me.XrLine1, Me.XrPageInfo2, Me.XrPageInfo3, Me.XrLabel8, Me.XrLabel9})
        Me.PageFooter.HeightF = 41.66667!
        Me.PageFooter.Name = "PageFooter"
        'XrPageInfo1
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(720.9585!, 11.0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.StylePriority.UseTextAlignment = False
        Me.XrPageInfo1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        'XrLine1
        Me.XrLine1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.SizeF = New System.Drawing.SizeF(828.9999!, 7.083334!)
        'XrPageInfo2
        Me.XrPageInfo2.Format = "{0:dd MMMM, yyyy h:mm tt}"
        Me.XrPageInfo2.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 11.0!)
        Me.XrPageInfo2.Name = "XrPageInfo2"
        Me.XrPageInfo2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo2.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.XrPageInfo2.SizeF = New System.Drawing.SizeF(156.25!, 23.0!)
        'XrPageInfo3
        Me.XrPageInfo3.Font = New System.Drawing.Font("Times New Roman", 8.0!)
        Me.XrPageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(156.25!, 11.0!)
        Me.XrPageInfo3.Name = "XrPageInfo3"
        Me.XrPageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrPageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.UserName
        Me.XrPageInfo3.SizeF = New System.Drawing.SizeF(78.12494!, 23.0!)
        Me.XrPageInfo3.StylePriority.UseFont = False
        'XrLabel8
        Me.XrLabel8.Font = New System.Drawing.Font("Times New Roman", 5.0!)
        Me.XrLabel8.ForeColor = System.Drawing.Color.DarkGray
        Me.XrLabel8.LocationFloat = New DevExpress.Utils.PointFloat(586.5001!, 11.0!)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.SizeF = New System.Drawing.SizeF(115.125!, 23.0!)
        Me.XrLabel8.StylePriority.UseFont = False
        Me.XrLabel8.StylePriority.UseForeColor = False
        Me.XrLabel8.Text = "XrLabel8"
        'XrLabel9
        Me.XrLabel9.LocationFloat = New DevExpress.Utils.PointFloat(350.0!, 12.5!)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.SizeF = New System.Drawing.SizeF(134.5189!, 23.0!)
        Me.XrLabel9.StylePriority.UseTextAlignment = False
        Me.XrLabel9.Text = "شركة النموذج لأنظمة الأعمال"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        'FromDate
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Type = GetType(Date)
        'ToDate
        Me.ToDate.Name = "ToDate"
        Me.ToDate.Type = GetType(Date)
        'Car
        DynamicListLookUpSettings2.DataAdapter = Me.CarParameterTableAdapter1
        DynamicListLookUpSettings2.DataMember = "CarParameter"
        DynamicListLookUpSettings2.DataSource = Me.LandFillDS1
        DynamicListLookUpSettings2.DisplayMember = "AssetName"
        DynamicListLookUpSettings2.ValueMember = "SerialNo"
        Me.Car.LookUpSettings = DynamicListLookUpSettings2
        Me.Car.Name = "Car"
        Me.Car.Type = GetType(Integer)
        Me.Car.ValueInfo = "0"
        'LandFill
        DynamicListLookUpSettings1.DataAdapter = Me.LandFillParameterTableAdapter1
        DynamicListLookUpSettings1.DataMember = "LandFillParameter"
        DynamicListLookUpSettings1.DataSource = Me.LandFillDS1
        DynamicListLookUpSettings1.DisplayMember = "LandFillName"
        DynamicListLookUpSettings1.ValueMember = "SerialNo"
        Me.LandFill.LookUpSettings = DynamicListLookUpSettings1
        Me.LandFill.Name = "LandFill"
        'Municipality
        DynamicListLookUpSettings3.DataAdapter = Me.MunicipalityParameterTableAdapter1
        DynamicListLookUpSettings3.DataMember = "MunicipalityParameter"
        DynamicListLookUpSettings3.DataSource = Me.LandFillDS1
        DynamicListLookUpSettings3.DisplayMember = "MunecipalityName"
        DynamicListLookUpSettings3.ValueMember = "SerialNo"
        Me.Municipality.LookUpSettings = DynamicListLookUpSettings3
        Me.Municipality.Name = "Municipality"
        Me.Municipality.Type = GetType(Integer)
        Me.Municipality.ValueInfo = "0"
        'HideMunicipality
        Me.HideMunicipality.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPivotGrid1})
        Me.HideMunicipality.HeightF = 94.75!
        Me.HideMunicipality.Level = 1
        Me.HideMunicipality.Name = "HideMunicipality"
        'XrPivotGrid1
        Me.XrPivotGrid1.Appearance.GrandTotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid1.Appearance.TotalCell.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrPivotGrid1.DataAdapter = Me.SP_TransportVoucher_CarStatement_ReportTableAdapter
        Me.XrPivotGrid1.DataMember = "SP_TransportVoucher_CarStatement_Report"
        Me.XrPivotGrid1.Fields.AddRange(New DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField() {Me.XrPivotGridField1, Me.XrPivotGridField2, Me.XrPivotGridField3, Me.XrPivotGridField4, Me.XrPivotGridField5, Me.XrPivotGridField6, Me.XrPivotGridField7, Me.XrPivotGridField8, Me.XrPivotGridField9})
        Me.XrPivotGrid1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.XrPivotGrid1.Name = "XrPivotGrid1"
        Me.XrPivotGrid1.OptionsPrint.FilterSeparatorBarPadding = 3
        Me.XrPivotGrid1.OptionsPrint.PrintColumnHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintDataHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintFilterHeaders = DevExpress.Utils.DefaultBoolean.[False]
        Me.XrPivotGrid1.OptionsPrint.PrintHeadersOnEveryPage = True
        Me.XrPivotGrid1.OptionsPrint.PrintRowHeaders = DevExpress.Utils.DefaultBoolean.[True]
        Me.XrPivotGrid1.OptionsView.ShowFilterHeaders = False
        Me.XrPivotGrid1.SizeF = New System.Drawing.SizeF(820.9575!, 94.75!)
        'XrPivotGridField1
        Me.XrPivotGridField1.Area = DevExpress.XtraPivotGrid.PivotArea.RowArea
        Me.XrPivotGridField1.AreaIndex = 0
        Me.XrPivotGridField1.CellFormat.FormatString = "yyyy-MM-dd"
        Me.XrPivotGridField1.CellFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.XrPivotGridField1.FieldName = "DocDate"
        Me.XrPivotGridField1.Name = "XrPivotGridField1"
        Me.XrPivotGridField1.ValueFormat.FormatString = "yyyy-MM-dd"
        Me.XrPivotGridField1.ValueFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        'XrPivotGridField2
        Me.XrPivotGridField2.AreaIndex = 3
        Me.XrPivotGridField2.FieldName = "Car"
        Me.XrPivotGridField2.Name = "XrPivotGridField2"
        'XrPivotGridField3
        Me.XrPivotGridField3.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField3.AreaIndex = 2
        Me.XrPivotGridField3.FieldName = "CarName"
        Me.XrPivotGridField3.Name = "XrPivotGridField3"
        'XrPivotGridField4
        Me.XrPivotGridField4.AreaIndex = 1
        Me.XrPivotGridField4.FieldName = "Municipality"
        Me.XrPivotGridField4.Name = "XrPivotGridField4"
        'XrPivotGridField5
        Me.XrPivotGridField5.AreaIndex = 2
        Me.XrPivotGridField5.FieldName = "LandFill"
        Me.XrPivotGridField5.Name = "XrPivotGridField5"
        'XrPivotGridField6
        Me.XrPivotGridField6.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField6.AreaIndex = 1
        Me.XrPivotGridField6.FieldName = "LandFillName"
        Me.XrPivotGridField6.Name = "XrPivotGridField6"
        'XrPivotGridField7
        Me.XrPivotGridField7.Area = DevExpress.XtraPivotGrid.PivotArea.ColumnArea
        Me.XrPivotGridField7.AreaIndex = 0
        Me.XrPivotGridField7.FieldName = "MunicipalityName"
        Me.XrPivotGridField7.Name = "XrPivotGridField7"
        'XrPivotGridField8
        Me.XrPivotGridField8.AreaIndex = 0
        Me.XrPivotGridField8.FieldName = "Amount"
        Me.XrPivotGridField8.Name = "XrPivotGridField8"
        'XrPivotGridField9
        Me.XrPivotGridField9.Area = DevExpress.XtraPivotGrid.PivotArea.DataArea
        Me.XrPivotGridField9.AreaIndex = 0
        Me.XrPivotGridField9.FieldName = "Quantity"
        Me.XrPivotGridField9.Name = "XrPivotGridField9"
        'LandsFillReport
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.TopMargin, Me.BottomMargin, Me.ReportHeader, Me.ShowMunicipality, Me.PageFooter, Me.HideMunicipality})
        Me.DataAdapter = Me.SP_TransportVoucher_CarStatement_ReportTableAdapter
        Me.DataMember = "SP_TransportVoucher_CarStatement_Report"
        Me.DataSource = Me.LandFillDS1
        Me.ExportOptions.Csv.Separator = "|"
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        Me.PageHeight = 1268
        Me.PageWidth = 929
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4Extra
        Me.Parameters.AddRange(New DevExpress.XtraReports.Parameters.Parameter() {Me.FromDate, Me.ToDate, Me.Car, Me.LandFill, Me.Municipality})
        Me.ScriptLanguage = DevExpress.XtraReports.ScriptLanguage.VisualBasic
        Me.ScriptReferencesString = "O:\Copies\IxnelixERP 31\FundAccountingSys.Win\bin\x86\Debug\FundAccountingSys.Modul" & _
    "e.dll"
        Me.ScriptsSource = "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.ShowPrintMarginsWarning = False
        Me.Version = "13.2"
        CType(Me.LandFillDS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LandFillDS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

  End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
   Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
   Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
   Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
   Friend WithEvents ShowMunicipality As DevExpress.XtraReports.UI.GroupHeaderBand
   Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
   Friend WithEvents LandFillDS1 As FundAccountingSys.Module.LandFillDS
   Friend WithEvents SP_TransportVoucher_CarStatement_ReportTableAdapter As FundAccountingSys.Module.LandFillDSTableAdapters.SP_TransportVoucher_CarStatement_ReportTableAdapter
   Friend WithEvents SectorParameterTableAdapter1 As FundAccountingSys.Module.AccountBalanceDSTableAdapters.SectorParameterTableAdapter
   Friend WithEvents CostCenterParamaterTableAdapter1 As FundAccountingSys.Module.AccountBalanceDSTableAdapters.CostCenterParamaterTableAdapter
   Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
   Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
   Friend WithEvents Car As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents LandFill As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Municipality As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents MunicipalityParameterTableAdapter1 As FundAccountingSys.Module.LandFillDSTableAdapters.MunicipalityParameterTableAdapter
    Friend WithEvents LandFillParameterTableAdapter1 As FundAccountingSys.Module.LandFillDSTableAdapters.LandFillParameterTableAdapter
    Friend WithEvents SP_TransportVoucher_CarStatement_ReportTableAdapter1 As FundAccountingSys.Module.LandFillDSTableAdapters.SP_TransportVoucher_CarStatement_ReportTableAdapter
    Friend WithEvents LandFillDS2 As FundAccountingSys.Module.LandFillDS
    Friend WithEvents CarParameterTableAdapter1 As FundAccountingSys.Module.LandFillDSTableAdapters.CarParameterTableAdapter
    Friend WithEvents HideMunicipality As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents CarLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents DateLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel39 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel38 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel42 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel41 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents LandFillLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel45 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel44 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents MunicipalityLabel As DevExpress.XtraReports.UI.XRLabel
   Friend WithEvents XrLine1 As DevExpress.XtraReports.UI.XRLine
   Friend WithEvents XrPageInfo2 As DevExpress.XtraReports.UI.XRPageInfo
   Friend WithEvents XrPageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
   Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
   Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
   Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents XrPivotGrid1 As DevExpress.XtraReports.UI.XRPivotGrid
    Friend WithEvents XrPivotGridField1 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField2 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField3 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField4 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField5 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField6 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField7 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField8 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
    Friend WithEvents XrPivotGridField9 As DevExpress.XtraReports.UI.PivotGrid.XRPivotGridField
End Class
