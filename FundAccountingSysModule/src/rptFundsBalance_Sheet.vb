' Builds a fund balance sheet report whose header is a stored report loaded from the application
' database and shown as a subreport. The constructor opens its own data layer, unit of work and
' object space to fetch that header, and the Disposed handler releases them. Before the parameter
' form shows, default dates are set and the fund bands are kept. On submit, the band layout is
' adjusted for the chosen level and fund option, the data adapter fills the dataset, and summary
' labels are written. A BeforePrint handler then shows or hides each detail row.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Generators
Imports DevExpress.ExpressApp
Imports System.Collections
Imports DevExpress.Persistent.BaseImpl
Imports System.Drawing.Printing
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Validation
Imports DevExpress.Persistent.Base

Partial Public Class rptFundsBalance_Sheet
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents Balance_Sheet_DS1 As Balance_Sheet_DS
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents GHAccount As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccountGroup As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccountClassification As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccountType As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHFund As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents FromFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Currency As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents txtAccountRef As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Level As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents GFFund As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents ShowFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents lbltitleprevammount As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lbltitleaccountnumber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitleAccountGroup As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitleAccountClassification As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents lblTitleAccountType As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents AutoCons As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents RevCons As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel76 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel69 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel46 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel78 As DevExpress.XtraReports.UI.XRLabel

    Private GHFund2 As New GroupHeaderBand
    Private GFFund2 As New GroupFooterBand
#Region "Report Logic"
    ''' <summary>
    ''' Runs before the parameter form shows. Defaults the dates to the
    ''' current year and keeps the fund bands, which the submit adds back when funds are shown.
    ''' </summary>
    Private Sub rptFundsBalance_Sheet_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' The sender is this report, so the parameters read here are the same ones the submit
        ' handler reads back.
        Dim report As XtraReport = sender
        report.Parameters("FromDate").Value = New Date(Date.Now.Year, 1, 1)
        report.Parameters("ToDate").Value = Date.Now
        GHFund2 = GHFund
        GFFund2 = GFFund
    End Sub
    ''' <summary>
    ''' Reads every parameter, rearranges bands and title labels for the chosen level, fills the
    ''' dataset, then writes the parameter summary into labels and centres the header subreport.
    ''' </summary>
    Private Sub rptFundsBalance_Sheet_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report As XtraReport = sender
        Dim ds As New Balance_Sheet_DS
        Dim ta As New Balance_Sheet_DS.SP_Balance_FundDataTable

        Dim FromDate As Date = report.Parameters("FromDate").Value
        Dim ToDate As Date = report.Parameters("ToDate").Value
        Dim FromFund As Integer = report.Parameters("FromFund").Value
        Dim ToFund As Integer = report.Parameters("ToFund").Value
        Dim Currency As Integer = report.Parameters("Currency").Value
        Dim AutoCons As Boolean = report.Parameters("AutoCons").Value
        Dim RevCons As Boolean = report.Parameters("RevCons").Value
        Dim ShowFund As Boolean = report.Parameters("ShowFund").Value
        ' Showing funds forces AutoCons on, which changes both the Fill argument and the text
        ' chosen for XrLabel69 below.
        If report.Parameters("ShowFund").Value = True Then
            AutoCons = True
        End If
        ' Adding and then removing both fund bands leaves them out of the report's Bands
        ' collection, so no fund grouping is printed.
        If Not report.Parameters("ShowFund").Value Then
            GHFund.Visible = False

            Me.Bands.Add(GHFund)
            Me.Bands.Add(GFFund)

            Me.Bands.Remove(GHFund)
            Me.Bands.Remove(GFFund)

        Else
            ' GHFund2 and GFFund2 point to the bands kept before the form showed, so this puts the
            ' original fund bands back.
            Me.Bands.Add(GHFund2)
            Me.Bands.Add(GFFund2)
            GHFund.Visible = True
        End If

        ' Level picks which grouping band is printed: 1 types, 2 classifications, 3 groups, 4
        ' accounts, 5 accounts with detail rows.
        Select Case report.Parameters("Level").Value
            Case 1
                ' The title label is moved to the right of the previous-amount title. For example,
                ' LeftF 100 and WidthF 120 give 220, and with PageWidth 850 and margins of 50 each
                ' the width is 850 - 220 - 100 = 530.
                lblTitleAccountType.LeftF = lbltitleprevammount.LeftF + lbltitleprevammount.WidthF
                lblTitleAccountType.WidthF = PageWidth - lblTitleAccountType.LeftF - Margins.Left - Margins.Right
                Detail.Visible = False
                GHAccount.Visible = False
                GHAccountClassification.Visible = False
                GHAccountGroup.Visible = False
                GHAccountType.Visible = True
            Case 2
                lblTitleAccountClassification.LeftF = lbltitleprevammount.LeftF + lbltitleprevammount.WidthF
                ' The width stops at the type title's left edge, so the two labels meet without
                ' overlapping.
                lblTitleAccountClassification.WidthF = lblTitleAccountType.LeftF - lblTitleAccountClassification.LeftF
                Detail.Visible = False
                GHAccount.Visible = False
                GHAccountClassification.Visible = True
                GHAccountGroup.Visible = False
                GHAccountType.Visible = False
            Case 3
                lblTitleAccountGroup.LeftF = lbltitleprevammount.LeftF + lbltitleprevammount.WidthF
                lblTitleAccountGroup.WidthF = lblTitleAccountClassification.LeftF - lblTitleAccountGroup.LeftF
                Detail.Visible = False
                GHAccount.Visible = False
                GHAccountClassification.Visible = False
                GHAccountGroup.Visible = True
                GHAccountType.Visible = False
            Case 4
                ' Levels 4 and 5 put the type title after the account number title rather than
                ' after the previous-amount title.
                lblTitleAccountType.LeftF = lbltitleaccountnumber.LeftF + lbltitleaccountnumber.WidthF
                lblTitleAccountType.WidthF = PageWidth - lblTitleAccountType.LeftF - Margins.Left - Margins.Right
                Detail.Visible = False
                GHAccount.Visible = True
                GHAccountClassification.Visible = False
                GHAccountGroup.Visible = False
                GHAccountType.Visible = False
            Case 5
                lblTitleAccountType.LeftF = lbltitleaccountnumber.LeftF + lbltitleaccountnumber.WidthF
                lblTitleAccountType.WidthF = PageWidth - lblTitleAccountType.LeftF - Margins.Left - Margins.Right
                ' Detail starts visible here, but txtAccountRef_BeforePrint then decides for each
                ' row whether it is printed.
                Detail.Visible = True
                GHAccount.Visible = True
                GHAccountClassification.Visible = False
                GHAccountGroup.Visible = False
                GHAccountType.Visible = False
        End Select
        ' Arguments are passed in the adapter's order: date range, fund range, currency, the two
        ' flags and ShowFund.
        Me.DataAdapter.Fill(Balance_Sheet_DS1.SP_Balance_Fund, FromDate, ToDate, FromFund, ToFund, Currency, AutoCons, RevCons, ShowFund)

        ' Parameter positions 2 to 5 must use LookUpEdit editors; any other editor makes the cast
        ' throw. GetDisplayText shows the lookup's display text instead of the raw key.
        Me.XrLabel26.Text = CType(e.ParametersInformation(2).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        Me.XrLabel46.Text = CType(e.ParametersInformation(3).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        Me.XrLabel58.Text = CType(e.ParametersInformation(4).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        Me.XrLabel59.Text = CType(e.ParametersInformation(5).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value)

        ' The AutoCons used here is the value after ShowFund may have forced it on.
        If AutoCons = False Then
            Me.XrLabel69.Text = "مخفية"
        Else
            Me.XrLabel69.Text = "ظاهرة"
        End If

        If RevCons = False Then
            Me.XrLabel76.Text = "مخفية"
        Else
            Me.XrLabel76.Text = "ظاهرة"
        End If

        ' One of two fixed texts is chosen from ShowFund.
        If report.Parameters("ShowFund").Value = True Then
            Me.XrLabel78.Text = "مصنف حسب الموازنة"

        Else
            Me.XrLabel78.Text = "غير مصنف حسب الموازنة"

        End If

        Me.XrLabel8.Text = Me.Name
        ' A value of 1 scales the document so its content fits a single page width.
        CType(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' The subreport is centred horizontally. For example, PageWidth 850 and a subreport page
        ' width of 650 give x = 425 - 325 = 100.
        XrSubreport1.LocationF = New System.Drawing.Point(PageWidth / 2 - XrSubreport1.ReportSource.PageWidth / 2, 0)
        ' Margins are set after the level widths above were calculated, so those widths used the
        ' margins in effect before this line.
        Me.Margins = New Margins(50, 50, 50, 50)

    End Sub

    ''' <summary>
    ''' Runs for each printed account reference. Val returns 0 for text that is not numeric, so such
    ''' rows hide Detail. Rows are shown only when the reference is positive and Level is 5.
    ''' </summary>
    Private Sub txtAccountRef_BeforePrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles txtAccountRef.BeforePrint

        If Val(txtAccountRef.Text) > 0 And Me.Parameters("Level").Value = 5 Then
            Me.Detail.Visible = True
        Else
            Me.Detail.Visible = False
        End If

    End Sub

#End Region


    ''' <summary>
    ''' The header report is chosen by orientation: a ReportData named LandscapeHeader or Header,
    ''' sorted by Name.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        If Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        sortProps = New SortingCollection(CType(Nothing, SortProperty()))
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ' AutoCreateOption.None means the database schema is used as it is and is not created or
        ' altered.
        Dim ds As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New UnitOfWork(ds)

        ' The object space wraps the unit of work so the stored report can be loaded through the
        ' application's type system.
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)

        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)

        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        ' Each ReportData record whose Name matches the criteria is fetched in ascending Name
        ' order.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)


        uow.Connect()

        ' The first match becomes the subreport source, so at least one matching record must exist
        ' when the report is built.
        Me.XrSubreport1.ReportSource = CType(Reports(0), DevExpress.Persistent.BaseImpl.ReportData).LoadReport(objectSpace)
    End Sub
    ''' <summary>
    ''' These fields hold the query pieces and the data layer, unit of work and object space the
    ''' constructor creates. They stay alive for the report's lifetime.
    ''' </summary>
    Private Reports As ICollection
    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Private objectSpace As XPObjectSpace
    Private uow As UnitOfWork
    ''' <summary>
    ''' The data layer is disposed before the object space that was built on top of it.
    ''' </summary>
    Private Sub rptFundsBalance_Sheet_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
End Class
