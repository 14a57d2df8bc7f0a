''' <summary>
''' Lays out a printable journal voucher report with DevExpress XtraReports, built entirely by
''' InitializeComponent. Rows are grouped by Oid. Each group header prints the voucher's bound
''' fields and dates above a column-heading table. The detail band holds only a subreport, and the
''' group footer prints debit and credit totals, the description and three signature blocks. The
''' page header and footer hold hidden subreports, the print date and page numbers, and two
''' calculated fields take their expressions from the resource file.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class JournalVoucherXtraReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Fields are Nothing until InitializeComponent runs, so any setup added here must come after
    ''' it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'XtraReport overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is never assigned in InitializeComponent, so it stays Nothing unless set
        ' elsewhere; the check keeps Dispose from failing.
        If disposing AndAlso components IsNot Nothing Then
            ' This is reached only on explicit disposal, because a finalizer passes disposing as
            ' False.
            components.Dispose()
        End If
        ' This runs whether or not disposing is True, so the base report always releases its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the XtraReport designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the XtraReport designer
    'It can be modified using the XtraReport designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim xrSummary1 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim xrSummary2 As DevExpress.XtraReports.UI.XRSummary = New DevExpress.XtraReports.UI.XRSummary()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JournalVoucherXtraReport))
        Me.label14 = New DevExpress.XtraReports.UI.XRLabel()
        Me.tableCell2 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table1 = New DevExpress.XtraReports.UI.XRTable()
        Me.tableRow1 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell1 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell15 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell4 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell3 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell5 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell6 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell18 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.tableCell16 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.bottomMarginBand1 = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.label20 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label19 = New DevExpress.XtraReports.UI.XRLabel()
        Me.FieldCaption = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.detailBand1 = New DevExpress.XtraReports.UI.DetailBand()
        Me.subreport3 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.label13 = New DevExpress.XtraReports.UI.XRLabel()
        Me.GroupHeader3 = New DevExpress.XtraReports.UI.GroupHeaderBand()
        Me.label5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label17 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label11 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label12 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label10 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label9 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label26 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label16 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label27 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.subreport2 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.DataField = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.line4 = New DevExpress.XtraReports.UI.XRLine()
        Me.pageInfo3 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.pageInfo4 = New DevExpress.XtraReports.UI.XRPageInfo()
        Me.formattingRule1 = New DevExpress.XtraReports.UI.FormattingRule()
        Me.subreport1 = New DevExpress.XtraReports.UI.XRSubreport()
        Me.PageFooter = New DevExpress.XtraReports.UI.PageFooterBand()
        Me.tableRow3 = New DevExpress.XtraReports.UI.XRTableRow()
        Me.tableCell13 = New DevExpress.XtraReports.UI.XRTableCell()
        Me.table3 = New DevExpress.XtraReports.UI.XRTable()
        Me.pageBreak1 = New DevExpress.XtraReports.UI.XRPageBreak()
        Me.StringMethod_Names = New DevExpress.XtraReports.UI.CalculatedField()
        Me.topMarginBand1 = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.StringMethod_Numbers = New DevExpress.XtraReports.UI.CalculatedField()
        Me.label15 = New DevExpress.XtraReports.UI.XRLabel()
        Me.line5 = New DevExpress.XtraReports.UI.XRLine()
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand()
        Me.line6 = New DevExpress.XtraReports.UI.XRLine()
        Me.GroupFooter1 = New DevExpress.XtraReports.UI.GroupFooterBand()
        Me.label18 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label22 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.label21 = New DevExpress.XtraReports.UI.XRLabel()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.Title = New DevExpress.XtraReports.UI.XRControlStyle()
        Me.PageInfo = New DevExpress.XtraReports.UI.XRControlStyle()
        CType(Me.table1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'label14
        '
        Me.label14.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CreatorName")})
        Me.label14.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.label14.LocationFloat = New DevExpress.Utils.PointFloat(513.8754!, 189.9168!)
        Me.label14.Name = "label14"
        Me.label14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label14.SizeF = New System.Drawing.SizeF(109.375!, 22.99995!)
        Me.label14.StylePriority.UseFont = False
        Me.label14.StylePriority.UseTextAlignment = False
        Me.label14.Text = "label14"
        Me.label14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'tableCell2
        '
        Me.tableCell2.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell2.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell2.Name = "tableCell2"
        Me.tableCell2.StylePriority.UseBorders = False
        Me.tableCell2.StylePriority.UseFont = False
        Me.tableCell2.StylePriority.UseTextAlignment = False
        Me.tableCell2.Text = "القيمة"
        Me.tableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell2.Weight = 0.42130061491784826R
        '
        'table1
        '
        Me.table1.BackColor = System.Drawing.Color.Gainsboro
        Me.table1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.table1.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table1.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 213.5417!)
        Me.table1.Name = "table1"
        Me.table1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow1})
        Me.table1.SizeF = New System.Drawing.SizeF(737.9999!, 25.0!)
        Me.table1.StylePriority.UseBackColor = False
        Me.table1.StylePriority.UseBorders = False
        Me.table1.StylePriority.UseFont = False
        Me.table1.StylePriority.UseTextAlignment = False
        Me.table1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'tableRow1
        '
        Me.tableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell1, Me.tableCell15, Me.tableCell2, Me.tableCell4, Me.tableCell3, Me.tableCell5, Me.tableCell6})
        Me.tableRow1.Name = "tableRow1"
        Me.tableRow1.Weight = 1.0R
        '
        'tableCell1
        '
        Me.tableCell1.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell1.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell1.Name = "tableCell1"
        Me.tableCell1.StylePriority.UseBorders = False
        Me.tableCell1.StylePriority.UseFont = False
        Me.tableCell1.StylePriority.UseTextAlignment = False
        Me.tableCell1.Text = "مدين بالمعادل"
        Me.tableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell1.Weight = 0.40615497450034305R
        '
        'tableCell15
        '
        Me.tableCell15.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell15.Name = "tableCell15"
        Me.tableCell15.StylePriority.UseFont = False
        Me.tableCell15.StylePriority.UseTextAlignment = False
        Me.tableCell15.Text = "دائن بالمعادل"
        Me.tableCell15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell15.Weight = 0.45576004318887714R
        '
        'tableCell4
        '
        Me.tableCell4.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell4.Name = "tableCell4"
        Me.tableCell4.StylePriority.UseFont = False
        Me.tableCell4.StylePriority.UseTextAlignment = False
        Me.tableCell4.Text = "سعر التحويل"
        Me.tableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell4.Weight = 0.4125965677343734R
        '
        'tableCell3
        '
        Me.tableCell3.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell3.Name = "tableCell3"
        Me.tableCell3.StylePriority.UseFont = False
        Me.tableCell3.StylePriority.UseTextAlignment = False
        Me.tableCell3.Text = "العملة"
        Me.tableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell3.Weight = 0.25647227641829495R
        '
        'tableCell5
        '
        Me.tableCell5.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell5.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell5.Name = "tableCell5"
        Me.tableCell5.StylePriority.UseBorders = False
        Me.tableCell5.StylePriority.UseFont = False
        Me.tableCell5.StylePriority.UseTextAlignment = False
        Me.tableCell5.Text = "رقم ووصف الحساب"
        Me.tableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell5.Weight = 2.0670005640765083R
        '
        'tableCell6
        '
        Me.tableCell6.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell6.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold)
        Me.tableCell6.Name = "tableCell6"
        Me.tableCell6.StylePriority.UseBorders = False
        Me.tableCell6.StylePriority.UseFont = False
        Me.tableCell6.StylePriority.UseTextAlignment = False
        Me.tableCell6.Text = "#"
        Me.tableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell6.Weight = 0.16869261248733647R
        '
        'tableCell18
        '
        Me.tableCell18.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell18.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell18.Name = "tableCell18"
        Me.tableCell18.StylePriority.UseBorders = False
        Me.tableCell18.StylePriority.UseFont = False
        Me.tableCell18.StylePriority.UseTextAlignment = False
        Me.tableCell18.Text = "المجموع بالعملة المحلية"
        Me.tableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        Me.tableCell18.Weight = 3.3260612513165104R
        '
        'tableCell16
        '
        Me.tableCell16.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "LocalCrTotal")})
        Me.tableCell16.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell16.Name = "tableCell16"
        Me.tableCell16.StylePriority.UseFont = False
        Me.tableCell16.StylePriority.UseTextAlignment = False
        xrSummary1.FormatString = "{0:n}"
        xrSummary1.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.tableCell16.Summary = xrSummary1
        Me.tableCell16.Text = "tableCell16"
        Me.tableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell16.Weight = 0.45576068342747567R
        '
        'bottomMarginBand1
        '
        Me.bottomMarginBand1.HeightF = 10.0!
        Me.bottomMarginBand1.Name = "bottomMarginBand1"
        '
        'label20
        '
        Me.label20.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label20.LocationFloat = New DevExpress.Utils.PointFloat(284.4188!, 156.4585!)
        Me.label20.Name = "label20"
        Me.label20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label20.SizeF = New System.Drawing.SizeF(117.9583!, 22.99995!)
        Me.label20.StylePriority.UseFont = False
        Me.label20.StylePriority.UseTextAlignment = False
        Me.label20.Text = "المدقق الداخلي"
        Me.label20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label19
        '
        Me.label19.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label19.LocationFloat = New DevExpress.Utils.PointFloat(513.8754!, 156.4584!)
        Me.label19.Name = "label19"
        Me.label19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label19.SizeF = New System.Drawing.SizeF(109.375!, 22.99995!)
        Me.label19.StylePriority.UseFont = False
        Me.label19.StylePriority.UseTextAlignment = False
        Me.label19.Text = "معد المستند"
        Me.label19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'FieldCaption
        '
        Me.FieldCaption.BackColor = System.Drawing.Color.Transparent
        Me.FieldCaption.BorderColor = System.Drawing.Color.Black
        Me.FieldCaption.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.FieldCaption.BorderWidth = 1
        Me.FieldCaption.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.FieldCaption.ForeColor = System.Drawing.Color.Maroon
        Me.FieldCaption.Name = "FieldCaption"
        '
        'detailBand1
        '
        Me.detailBand1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.subreport3})
        Me.detailBand1.HeightF = 25.0!
        Me.detailBand1.Name = "detailBand1"
        '
        'subreport3
        '
        Me.subreport3.Id = 0
        Me.subreport3.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 1.999982!)
        Me.subreport3.Name = "subreport3"
        Me.subreport3.SizeF = New System.Drawing.SizeF(172.7505!, 22.99998!)
        '
        'label13
        '
        Me.label13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ShortDescription")})
        Me.label13.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label13.LocationFloat = New DevExpress.Utils.PointFloat(431.4863!, 153.4164!)
        Me.label13.Name = "label13"
        Me.label13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.label13.SizeF = New System.Drawing.SizeF(240.2418!, 23.00001!)
        Me.label13.StylePriority.UseFont = False
        Me.label13.StylePriority.UsePadding = False
        Me.label13.StylePriority.UseTextAlignment = False
        Me.label13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'GroupHeader3
        '
        Me.GroupHeader3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.label5, Me.table1, Me.label17, Me.label11, Me.label7, Me.label12, Me.label13, Me.label1, Me.label10, Me.label9, Me.label8, Me.label6, Me.label26, Me.label16, Me.label27, Me.label3})
        Me.GroupHeader3.GroupFields.AddRange(New DevExpress.XtraReports.UI.GroupField() {New DevExpress.XtraReports.UI.GroupField("Oid", DevExpress.XtraReports.UI.XRColumnSortOrder.Ascending)})
        Me.GroupHeader3.HeightF = 238.5417!
        Me.GroupHeader3.Name = "GroupHeader3"
        '
        'label5
        '
        Me.label5.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "CRDate", "{0:dd-MM-yy}")})
        Me.label5.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label5.LocationFloat = New DevExpress.Utils.PointFloat(10.0!, 82.83326!)
        Me.label5.Name = "label5"
        Me.label5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label5.SizeF = New System.Drawing.SizeF(87.50001!, 23.0!)
        Me.label5.StylePriority.UseFont = False
        Me.label5.StylePriority.UseTextAlignment = False
        Me.label5.Text = "label6"
        Me.label5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label17
        '
        Me.label17.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label17.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label17.LocationFloat = New DevExpress.Utils.PointFloat(671.7281!, 82.83329!)
        Me.label17.Name = "label17"
        Me.label17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label17.SizeF = New System.Drawing.SizeF(67.27173!, 22.99997!)
        Me.label17.StylePriority.UseBorders = False
        Me.label17.StylePriority.UseFont = False
        Me.label17.StylePriority.UseTextAlignment = False
        Me.label17.Text = "رقم السند"
        Me.label17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label11
        '
        Me.label11.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "SerialNo")})
        Me.label11.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label11.LocationFloat = New DevExpress.Utils.PointFloat(584.2281!, 82.83329!)
        Me.label11.Name = "label11"
        Me.label11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label11.SizeF = New System.Drawing.SizeF(87.50001!, 23.0!)
        Me.label11.StylePriority.UseFont = False
        Me.label11.StylePriority.UseTextAlignment = False
        Me.label11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label7
        '
        Me.label7.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label7.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label7.LocationFloat = New DevExpress.Utils.PointFloat(671.7282!, 128.8333!)
        Me.label7.Name = "label7"
        Me.label7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label7.SizeF = New System.Drawing.SizeF(67.27177!, 23.0!)
        Me.label7.StylePriority.UseBorders = False
        Me.label7.StylePriority.UseFont = False
        Me.label7.StylePriority.UseTextAlignment = False
        Me.label7.Text = "المرجع اليدوي"
        Me.label7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label12
        '
        Me.label12.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ManualRef")})
        Me.label12.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label12.LocationFloat = New DevExpress.Utils.PointFloat(582.528!, 130.4164!)
        Me.label12.Name = "label12"
        Me.label12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label12.SizeF = New System.Drawing.SizeF(89.20007!, 22.99999!)
        Me.label12.StylePriority.UseFont = False
        Me.label12.StylePriority.UseTextAlignment = False
        Me.label12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label1
        '
        Me.label1.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "tblConfJournalVoucherStatus.StatusNativeName")})
        Me.label1.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label1.LocationFloat = New DevExpress.Utils.PointFloat(582.528!, 105.8333!)
        Me.label1.Name = "label1"
        Me.label1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label1.SizeF = New System.Drawing.SizeF(89.20007!, 22.99998!)
        Me.label1.StylePriority.UseFont = False
        Me.label1.StylePriority.UseTextAlignment = False
        Me.label1.Text = "label1"
        Me.label1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label10
        '
        Me.label10.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label10.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label10.LocationFloat = New DevExpress.Utils.PointFloat(671.7282!, 151.8333!)
        Me.label10.Name = "label10"
        Me.label10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label10.SizeF = New System.Drawing.SizeF(67.27179!, 23.00002!)
        Me.label10.StylePriority.UseBorders = False
        Me.label10.StylePriority.UseFont = False
        Me.label10.StylePriority.UseTextAlignment = False
        Me.label10.Text = "وصف السند"
        Me.label10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label9
        '
        Me.label9.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label9.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label9.LocationFloat = New DevExpress.Utils.PointFloat(671.7282!, 105.8333!)
        Me.label9.Name = "label9"
        Me.label9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label9.SizeF = New System.Drawing.SizeF(67.27173!, 22.99998!)
        Me.label9.StylePriority.UseBorders = False
        Me.label9.StylePriority.UseFont = False
        Me.label9.StylePriority.UseTextAlignment = False
        Me.label9.Text = "حالة السند"
        Me.label9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label8
        '
        Me.label8.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "PostingDate", "{0:dd-MM-yy}")})
        Me.label8.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label8.LocationFloat = New DevExpress.Utils.PointFloat(10.00004!, 130.4164!)
        Me.label8.Name = "label8"
        Me.label8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label8.SizeF = New System.Drawing.SizeF(87.49999!, 22.99998!)
        Me.label8.StylePriority.UseFont = False
        Me.label8.StylePriority.UseTextAlignment = False
        Me.label8.Text = "label8"
        Me.label8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label6
        '
        Me.label6.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AuditDate", "{0:dd-MM-yy}")})
        Me.label6.Font = New System.Drawing.Font("Times New Roman", 9.0!)
        Me.label6.LocationFloat = New DevExpress.Utils.PointFloat(10.00001!, 105.8333!)
        Me.label6.Name = "label6"
        Me.label6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label6.SizeF = New System.Drawing.SizeF(87.50001!, 23.0!)
        Me.label6.StylePriority.UseFont = False
        Me.label6.StylePriority.UseTextAlignment = False
        Me.label6.Text = "label6"
        Me.label6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label26
        '
        Me.label26.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label26.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label26.LocationFloat = New DevExpress.Utils.PointFloat(97.50001!, 131.9995!)
        Me.label26.Name = "label26"
        Me.label26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label26.SizeF = New System.Drawing.SizeF(65.9267!, 23.00002!)
        Me.label26.StylePriority.UseBorders = False
        Me.label26.StylePriority.UseFont = False
        Me.label26.StylePriority.UseTextAlignment = False
        Me.label26.Text = "تاريخ الترحيل"
        Me.label26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label16
        '
        Me.label16.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label16.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label16.LocationFloat = New DevExpress.Utils.PointFloat(97.50001!, 82.83329!)
        Me.label16.Name = "label16"
        Me.label16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label16.SizeF = New System.Drawing.SizeF(65.92668!, 22.99999!)
        Me.label16.StylePriority.UseBorders = False
        Me.label16.StylePriority.UseFont = False
        Me.label16.StylePriority.UseTextAlignment = False
        Me.label16.Text = "تاريخ الاعداد"
        Me.label16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label27
        '
        Me.label27.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.label27.Font = New System.Drawing.Font("Times New Roman", 9.75!)
        Me.label27.LocationFloat = New DevExpress.Utils.PointFloat(97.50001!, 105.8333!)
        Me.label27.Name = "label27"
        Me.label27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label27.SizeF = New System.Drawing.SizeF(65.9267!, 23.00002!)
        Me.label27.StylePriority.UseBorders = False
        Me.label27.StylePriority.UseFont = False
        Me.label27.StylePriority.UseTextAlignment = False
        Me.label27.Text = "تاريخ التدقيق"
        Me.label27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label3
        '
        Me.label3.LocationFloat = New DevExpress.Utils.PointFloat(284.4184!, 24.49999!)
        Me.label3.Name = "label3"
        Me.label3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label3.SizeF = New System.Drawing.SizeF(175.5!, 33.0!)
        Me.label3.StyleName = "Title"
        Me.label3.StylePriority.UseTextAlignment = False
        Me.label3.Text = "سندات القيد"
        Me.label3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'subreport2
        '
        Me.subreport2.Id = 0
        Me.subreport2.LocationFloat = New DevExpress.Utils.PointFloat(6.50001!, 25.66666!)
        Me.subreport2.Name = "subreport2"
        Me.subreport2.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.subreport2.Visible = False
        '
        'DataField
        '
        Me.DataField.BackColor = System.Drawing.Color.Transparent
        Me.DataField.BorderColor = System.Drawing.Color.Black
        Me.DataField.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.DataField.BorderWidth = 1
        Me.DataField.Font = New System.Drawing.Font("Times New Roman", 10.0!)
        Me.DataField.ForeColor = System.Drawing.Color.Black
        Me.DataField.Name = "DataField"
        Me.DataField.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        '
        'line4
        '
        Me.line4.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.line4.LocationFloat = New DevExpress.Utils.PointFloat(29.50048!, 203.4584!)
        Me.line4.Name = "line4"
        Me.line4.SizeF = New System.Drawing.SizeF(144.2501!, 9.458374!)
        '
        'pageInfo3
        '
        Me.pageInfo3.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.pageInfo3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.pageInfo3.Format = "{0:MM/dd/yyyy h:mm tt}"
        Me.pageInfo3.LocationFloat = New DevExpress.Utils.PointFloat(30.0!, 2.0!)
        Me.pageInfo3.Name = "pageInfo3"
        Me.pageInfo3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo3.PageInfo = DevExpress.XtraPrinting.PageInfo.DateTime
        Me.pageInfo3.SizeF = New System.Drawing.SizeF(132.7917!, 23.0!)
        Me.pageInfo3.StylePriority.UseBorders = False
        Me.pageInfo3.StylePriority.UseFont = False
        '
        'pageInfo4
        '
        Me.pageInfo4.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.pageInfo4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold)
        Me.pageInfo4.Format = "Page {0} of {1}"
        Me.pageInfo4.LocationFloat = New DevExpress.Utils.PointFloat(619.5833!, 0.0!)
        Me.pageInfo4.Name = "pageInfo4"
        Me.pageInfo4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.pageInfo4.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.pageInfo4.StylePriority.UseBorders = False
        Me.pageInfo4.StylePriority.UseFont = False
        Me.pageInfo4.StylePriority.UseTextAlignment = False
        Me.pageInfo4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'formattingRule1
        '
        Me.formattingRule1.Name = "formattingRule1"
        '
        'subreport1
        '
        Me.subreport1.Id = 0
        Me.subreport1.LocationFloat = New DevExpress.Utils.PointFloat(12.3337!, 0.0!)
        Me.subreport1.Name = "subreport1"
        Me.subreport1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.subreport1.Visible = False
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.pageInfo4, Me.pageInfo3, Me.subreport2})
        Me.PageFooter.HeightF = 53.125!
        Me.PageFooter.Name = "PageFooter"
        '
        'tableRow3
        '
        Me.tableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.tableCell13, Me.tableCell16, Me.tableCell18})
        Me.tableRow3.Name = "tableRow3"
        Me.tableRow3.Weight = 1.0R
        '
        'tableCell13
        '
        Me.tableCell13.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.tableCell13.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "LocalDrTotal")})
        Me.tableCell13.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.tableCell13.Name = "tableCell13"
        Me.tableCell13.StylePriority.UseBorders = False
        Me.tableCell13.StylePriority.UseFont = False
        Me.tableCell13.StylePriority.UseTextAlignment = False
        xrSummary2.FormatString = "{0:n}"
        xrSummary2.Running = DevExpress.XtraReports.UI.SummaryRunning.Group
        Me.tableCell13.Summary = xrSummary2
        Me.tableCell13.Text = "tableCell13"
        Me.tableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.tableCell13.Weight = 0.4061549071067542R
        '
        'table3
        '
        Me.table3.BackColor = System.Drawing.Color.Gainsboro
        Me.table3.Borders = DevExpress.XtraPrinting.BorderSide.All
        Me.table3.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.table3.LocationFloat = New DevExpress.Utils.PointFloat(1.000086!, 0.0!)
        Me.table3.Name = "table3"
        Me.table3.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.tableRow3})
        Me.table3.SizeF = New System.Drawing.SizeF(738.0002!, 25.0!)
        Me.table3.StylePriority.UseBackColor = False
        Me.table3.StylePriority.UseBorders = False
        Me.table3.StylePriority.UseFont = False
        Me.table3.StylePriority.UseTextAlignment = False
        Me.table3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'pageBreak1
        '
        Me.pageBreak1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 242.7917!)
        Me.pageBreak1.Name = "pageBreak1"
        '
        'StringMethod_Names
        '
        Me.StringMethod_Names.Expression = resources.GetString("StringMethod_Names.Expression")
        Me.StringMethod_Names.Name = "StringMethod_Names"
        '
        'topMarginBand1
        '
        Me.topMarginBand1.HeightF = 9.0!
        Me.topMarginBand1.Name = "topMarginBand1"
        '
        'StringMethod_Numbers
        '
        Me.StringMethod_Numbers.Expression = resources.GetString("StringMethod_Numbers.Expression")
        Me.StringMethod_Numbers.Name = "StringMethod_Numbers"
        '
        'label15
        '
        Me.label15.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "AuditorName")})
        Me.label15.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.label15.LocationFloat = New DevExpress.Utils.PointFloat(284.4188!, 189.9168!)
        Me.label15.Name = "label15"
        Me.label15.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label15.SizeF = New System.Drawing.SizeF(117.9583!, 22.99995!)
        Me.label15.StylePriority.UseFont = False
        Me.label15.StylePriority.UseTextAlignment = False
        Me.label15.Text = "label15"
        Me.label15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'line5
        '
        Me.line5.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.line5.LocationFloat = New DevExpress.Utils.PointFloat(275.0439!, 203.4584!)
        Me.line5.Name = "line5"
        Me.line5.SizeF = New System.Drawing.SizeF(144.2501!, 9.458359!)
        '
        'ReportFooter
        '
        Me.ReportFooter.Expanded = False
        Me.ReportFooter.HeightF = 161.0004!
        Me.ReportFooter.Name = "ReportFooter"
        '
        'line6
        '
        Me.line6.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.line6.LocationFloat = New DevExpress.Utils.PointFloat(494.2502!, 203.4584!)
        Me.line6.Name = "line6"
        Me.line6.SizeF = New System.Drawing.SizeF(144.2501!, 9.458359!)
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.pageBreak1, Me.table3, Me.label19, Me.label18, Me.label22, Me.label15, Me.label14, Me.label4, Me.line5, Me.line6, Me.label20, Me.line4, Me.label21})
        Me.GroupFooter1.HeightF = 244.7917!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'label18
        '
        Me.label18.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label18.LocationFloat = New DevExpress.Utils.PointFloat(632.767!, 85.41666!)
        Me.label18.Name = "label18"
        Me.label18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label18.SizeF = New System.Drawing.SizeF(58.33331!, 23.0!)
        Me.label18.StylePriority.UseFont = False
        Me.label18.StylePriority.UseTextAlignment = False
        Me.label18.Text = "وذلك عن"
        Me.label18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        '
        'label22
        '
        Me.label22.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "PosterName")})
        Me.label22.Font = New System.Drawing.Font("Times New Roman", 11.0!)
        Me.label22.LocationFloat = New DevExpress.Utils.PointFloat(32.96878!, 189.9168!)
        Me.label22.Name = "label22"
        Me.label22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label22.SizeF = New System.Drawing.SizeF(130.4583!, 23.00002!)
        Me.label22.StylePriority.UseFont = False
        Me.label22.StylePriority.UseTextAlignment = False
        Me.label22.Text = "label22"
        Me.label22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'label4
        '
        Me.label4.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "Description")})
        Me.label4.LocationFloat = New DevExpress.Utils.PointFloat(145.1177!, 85.41666!)
        Me.label4.Name = "label4"
        Me.label4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 5, 0, 0, 100.0!)
        Me.label4.SizeF = New System.Drawing.SizeF(462.4578!, 23.00002!)
        Me.label4.StylePriority.UsePadding = False
        Me.label4.StylePriority.UseTextAlignment = False
        Me.label4.Text = "label4"
        Me.label4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleCenter
        '
        'label21
        '
        Me.label21.Font = New System.Drawing.Font("Times New Roman", 11.0!, System.Drawing.FontStyle.Bold)
        Me.label21.LocationFloat = New DevExpress.Utils.PointFloat(32.33379!, 156.4584!)
        Me.label21.Name = "label21"
        Me.label21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.label21.SizeF = New System.Drawing.SizeF(130.4583!, 23.00002!)
        Me.label21.StylePriority.UseFont = False
        Me.label21.StylePriority.UseTextAlignment = False
        Me.label21.Text = "اعتماد المحاسب"
        Me.label21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopCenter
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.subreport1})
        Me.PageHeader.HeightF = 23.99985!
        Me.PageHeader.Name = "PageHeader"
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.BorderColor = System.Drawing.Color.Black
        Me.Title.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Title.BorderWidth = 1
        Me.Title.Font = New System.Drawing.Font("Times New Roman", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Title.ForeColor = System.Drawing.Color.Maroon
        Me.Title.Name = "Title"
        '
        'PageInfo
        '
        Me.PageInfo.BackColor = System.Drawing.Color.Transparent
        Me.PageInfo.BorderColor = System.Drawing.Color.Black
        Me.PageInfo.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.PageInfo.BorderWidth = 1
        Me.PageInfo.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PageInfo.ForeColor = System.Drawing.Color.Black
        Me.PageInfo.Name = "PageInfo"
        '
        'JournalVoucherXtraReport
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.detailBand1, Me.topMarginBand1, Me.bottomMarginBand1, Me.ReportFooter, Me.PageHeader, Me.PageFooter, Me.GroupHeader3, Me.GroupFooter1})
        Me.CalculatedFields.AddRange(New DevExpress.XtraReports.UI.CalculatedField() {Me.StringMethod_Numbers, Me.StringMethod_Names})
        Me.DisplayName = "Journal Voucher Report"
        Me.DrawGrid = False
        Me.Extensions.Add("DataSerializationExtension", "XafReport")
        Me.Extensions.Add("DataEditorExtension", "XafReport")
        Me.Extensions.Add("ParameterEditorExtension", "XafReport")
        Me.FormattingRuleSheet.AddRange(New DevExpress.XtraReports.UI.FormattingRule() {Me.formattingRule1})
        Me.Margins = New System.Drawing.Printing.Margins(48, 53, 9, 10)
        Me.StyleSheet.AddRange(New DevExpress.XtraReports.UI.XRControlStyle() {Me.Title, Me.FieldCaption, Me.PageInfo, Me.DataField})
        Me.Version = "12.2"
        CType(Me.table1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.table3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    ''' <summary>
    ''' These names must match those used in InitializeComponent; rename them only through the
    ''' designer.
    ''' </summary>
    Friend WithEvents label14 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents tableCell2 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The table starts at y 213.5417 and is 25 high, so it ends at 238.5417, which is exactly
    ''' GroupHeader3's height; the column headings therefore sit flush on the band's bottom edge.
    ''' </summary>
    Friend WithEvents table1 As DevExpress.XtraReports.UI.XRTable
    ''' <summary>
    ''' Cells render left to right in this order, which puts the # column at the right edge. The
    ''' cells in table3 must stay under their matching headings.
    ''' </summary>
    Friend WithEvents tableRow1 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents tableCell1 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell15 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell4 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell3 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell5 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell6 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents tableCell18 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The {0:n} format prints the running group value with digit grouping and two decimals, so
    ''' 1234.5 shows as 1,234.50 under an en-US culture.
    ''' </summary>
    Friend WithEvents tableCell16 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents bottomMarginBand1 As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents label20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FieldCaption As DevExpress.XtraReports.UI.XRControlStyle
    ''' <summary>
    ''' subreport3 starts at y 2 and is 23 high, so it ends at 25, the band's height.
    ''' </summary>
    Friend WithEvents detailBand1 As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents subreport3 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents label13 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Groups by Oid ascending, so the header and footer repeat once per voucher.
    ''' </summary>
    Friend WithEvents GroupHeader3 As DevExpress.XtraReports.UI.GroupHeaderBand
    ''' <summary>
    ''' Dates print as day, month and two-digit year; label8 and label6 use the same pattern.
    ''' </summary>
    Friend WithEvents label5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label11 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label12 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' This binding reads through a related object, taking StatusNativeName from the row's
    ''' tblConfJournalVoucherStatus member.
    ''' </summary>
    Friend WithEvents label1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label10 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label16 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label27 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' Only text alignment overrides the style, so font, size and color come from the Title style,
    ''' which is 20 pt bold maroon.
    ''' </summary>
    Friend WithEvents label3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents subreport2 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents DataField As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents line4 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents pageInfo3 As DevExpress.XtraReports.UI.XRPageInfo
    ''' <summary>
    ''' {0} is the current page and {1} is the total page count, so the footer reads, for example,
    ''' "Page 2 of 5".
    ''' </summary>
    Friend WithEvents pageInfo4 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents formattingRule1 As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents subreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents PageFooter As DevExpress.XtraReports.UI.PageFooterBand
    Friend WithEvents tableRow3 As DevExpress.XtraReports.UI.XRTableRow
    ''' <summary>
    ''' Both total cells use summaries that run over each Oid group, so they are reset for
    ''' each voucher.
    ''' </summary>
    Friend WithEvents tableCell13 As DevExpress.XtraReports.UI.XRTableCell
    ''' <summary>
    ''' The totals row's cell weights follow the header row: 0.406 and 0.456 match the debit and
    ''' credit headers, and 3.326 is the sum of the other five header weights (0.421 + 0.413 + 0.256
    ''' + 2.067 + 0.169). Changing widths in one table without the other misaligns the totals.
    ''' </summary>
    Friend WithEvents table3 As DevExpress.XtraReports.UI.XRTable
    ''' <summary>
    ''' This break sits at the bottom of the group footer, so each voucher after its signature block
    ''' starts on a new page.
    ''' </summary>
    Friend WithEvents pageBreak1 As DevExpress.XtraReports.UI.XRPageBreak
    ''' <summary>
    ''' The expression is read from the resource file under this name, so changing it means editing
    ''' that resource entry.
    ''' </summary>
    Friend WithEvents StringMethod_Names As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents topMarginBand1 As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents StringMethod_Numbers As DevExpress.XtraReports.UI.CalculatedField
    Friend WithEvents label15 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents line5 As DevExpress.XtraReports.UI.XRLine
    Friend WithEvents ReportFooter As DevExpress.XtraReports.UI.ReportFooterBand
    Friend WithEvents line6 As DevExpress.XtraReports.UI.XRLine
    ''' <summary>
    ''' The signature blocks share rows: captions at y 156.46, bound names at 189.92 and dotted
    ''' lines at 203.46, with each caption above its name.
    ''' </summary>
    Friend WithEvents GroupFooter1 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents label18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label22 As DevExpress.XtraReports.UI.XRLabel
    ''' <summary>
    ''' This sits at the same y, 85.42, as the label18 caption to its right, so the two read as one
    ''' line.
    ''' </summary>
    Friend WithEvents label4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents label21 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents Title As DevExpress.XtraReports.UI.XRControlStyle
    Friend WithEvents PageInfo As DevExpress.XtraReports.UI.XRControlStyle
End Class
