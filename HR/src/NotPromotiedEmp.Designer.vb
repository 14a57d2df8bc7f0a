<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class NotPromotiedEmp
    Inherits DevExpress.XtraReports.UI.XtraReport

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        If disposing AndAlso uow IsNot Nothing Then
            uow.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Designer
    'It can be modified using the Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.SerialNoLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.NameLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.StopPromotionLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.StopPromotionDateLabel = New DevExpress.XtraReports.UI.XRLabel()
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand()
        Me.TitleLabel = New DevExpress.XtraReports.UI.XRLabel()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.SerialNoLabel, Me.NameLabel, Me.StopPromotionLabel, Me.StopPromotionDateLabel})
        Me.Detail.HeightF = 23.0!
        Me.Detail.Name = "Detail"
        '
        'SerialNoLabel
        '
        Me.SerialNoLabel.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SerialNo")})
        Me.SerialNoLabel.LocationFloat = New DevExpress.Utils.PointFloat(550.0!, 0.0!)
        Me.SerialNoLabel.Name = "SerialNoLabel"
        Me.SerialNoLabel.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        '
        'NameLabel
        '
        Me.NameLabel.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "NativeName")})
        Me.NameLabel.LocationFloat = New DevExpress.Utils.PointFloat(300.0!, 0.0!)
        Me.NameLabel.Name = "NameLabel"
        Me.NameLabel.SizeF = New System.Drawing.SizeF(250.0!, 23.0!)
        '
        'StopPromotionLabel
        '
        Me.StopPromotionLabel.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "StopPromotion")})
        Me.StopPromotionLabel.LocationFloat = New DevExpress.Utils.PointFloat(150.0!, 0.0!)
        Me.StopPromotionLabel.Name = "StopPromotionLabel"
        Me.StopPromotionLabel.SizeF = New System.Drawing.SizeF(150.0!, 23.0!)
        '
        'StopPromotionDateLabel
        '
        Me.StopPromotionDateLabel.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "StopPromotionDate", "{0:yyyy/MM/dd}")})
        Me.StopPromotionDateLabel.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.StopPromotionDateLabel.Name = "StopPromotionDateLabel"
        Me.StopPromotionDateLabel.SizeF = New System.Drawing.SizeF(150.0!, 23.0!)
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.TitleLabel})
        Me.ReportHeader.HeightF = 40.0!
        Me.ReportHeader.Name = "ReportHeader"
        '
        'TitleLabel
        '
        Me.TitleLabel.Font = New System.Drawing.Font("Times New Roman", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TitleLabel.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0.0!)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.SizeF = New System.Drawing.SizeF(650.0!, 30.0!)
        Me.TitleLabel.Text = "الموظفون الموقوفة ترفيعاتهم"
        Me.TitleLabel.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'NotPromotiedEmp
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.ReportHeader, Me.Detail})
        Me.DisplayName = "NotPromotiedEmp"
        Me.Version = "13.2"
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents SerialNoLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents NameLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents StopPromotionLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents StopPromotionDateLabel As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ReportHeader As DevExpress.XtraReports.UI.ReportHeaderBand
    Friend WithEvents TitleLabel As DevExpress.XtraReports.UI.XRLabel
End Class
