' Prints a project voucher report from the SP_Projects_Vouchers table of Balance_Sheet_DS1,
' filtered by ranges of date, fund, project, account and currency. Before the parameter prompt
' appears, the dates default to January 1 of the current year through now, and the fund, account
' and detail bands are copied into outside fields. On submit, the chosen bounds are written into
' header labels, ShowFund and ShowDetails show or hide bands, and the table is filled. Each page
' header print loads a stored header layout into XrSubreport1 through an object space that is
' opened once and released when the report is disposed.
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo.Generators
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data.Filtering
Partial Public Class rptprojects_vouchers
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    ''' <summary>
    ''' Receives the report rows: the submit handler fills its SP_Projects_Vouchers table with the
    ''' ten range bounds.
    ''' </summary>
    Friend WithEvents Balance_Sheet_DS1 As FundAccountingSys.[Module].Balance_Sheet_DS
    ''' <summary>
    ''' Paired From/To parameters are read in the submit handler as inclusive-range arguments to the
    ''' fill. Dates go through CDate and the rest through CInt, so an empty key value becomes 0.
    ''' </summary>
    Friend WithEvents FromDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FromFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FromProject As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToProject As DevExpress.XtraReports.Parameters.Parameter
    ''' <summary>
    ''' The fund bands are copied to ghfund2 and gffund2 before the prompt shows, so the submit
    ''' handler can add them back when ShowFund is true.
    ''' </summary>
    Friend WithEvents GHFund As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GHAccount As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GFAccount As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents GFFund As DevExpress.XtraReports.UI.GroupFooterBand
    ''' <summary>
    ''' ShowFund and ShowDetails are used as booleans with Not in the submit handler, so their
    ''' values must convert to Boolean.
    ''' </summary>
    Friend WithEvents ShowFund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrSubreport1 As DevExpress.XtraReports.UI.XRSubreport
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents FromAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToAccount As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents FromCurrency As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents ToCurrency As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel56 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel55 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel54 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel50 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel45 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel9 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel61 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel60 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel58 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel57 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel64 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel62 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel63 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents ShowDetails As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents XrLabel59 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel48 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel68 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents SP_BS_ReportTableAdapter1 As FundAccountingSys.[Module].DataSet_DBDetailTableAdapters.SP_BS_ReportTableAdapter
    Friend WithEvents SP_AccountBalance_ReportTableAdapter1 As FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter

    ''' <summary>
    ''' Shared by the page header handler and the Disposed handler. objectSpace and uow are created
    ''' together on the first header print and stay open for the report's lifetime.
    ''' </summary>
    Dim Reports As ICollection
    Dim productClass As XPClassInfo
    Dim criteria As CriteriaOperator
    Dim sortProps As SortingCollection
    Dim patcher As CollectionCriteriaPatcher
    Dim objectSpace As XPObjectSpace
    Dim uow As UnitOfWork
    Private Sub rptprojects_vouchers_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' objectSpace is only ever assigned alongside uow, so a non-null objectSpace guarantees
        ' uow is set. If no header ever printed, nothing was opened and nothing is disposed.
        If objectSpace IsNot Nothing Then
            uow.DataLayer.Dispose()
            objectSpace.Dispose()
        End If
    End Sub

    Private Sub rptProjects_Vouchers_parametersrequestbeforeshow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' Get the current report.
        Dim report As XtraReport = CType(sender, XtraReport)

        ' Set the report parameters to custom values.
        Dim fdate As Date = "01/01/" & Date.Now.Year()
        Dim tDate As Date = Date.Now()

        report.Parameters("FromDate").Value = fdate
        report.Parameters("ToDate").Value = tDate

        ' Keeps references to the bands so the submit handler can re-add the fund bands after an
        ' earlier run removed them.
        ghfund2 = GHFund
        gffund2 = GFFund
        ghAccount2 = GHAccount
        gfAccount2 = GFAccount

        Detail2 = Detail

    End Sub


    Private Sub rptProjects_Vouchers_parametersrequestsubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report As XtraReport = CType(sender, XtraReport)
        ' Each label shows the lookup display text rather than the raw key of the parameter at
        ' that position in ParametersInformation. Reordering the parameters changes which label
        ' gets which text, and a non-LookUpEdit editor makes the cast throw.
        XrLabel8.Text = (CType(CType(e.ParametersInformation(2).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        XrLabel22.Text = (CType(CType(e.ParametersInformation(3).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        XrLabel24.Text = (CType(CType(e.ParametersInformation(4).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        XrLabel26.Text = (CType(CType(e.ParametersInformation(5).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(5).Parameter.Value)
        XrLabel55.Text = (CType(CType(e.ParametersInformation(6).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(6).Parameter.Value)
        XrLabel50.Text = (CType(CType(e.ParametersInformation(7).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(7).Parameter.Value)
        XrLabel9.Text = (CType(CType(e.ParametersInformation(8).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(8).Parameter.Value)
        XrLabel27.Text = (CType(CType(e.ParametersInformation(9).Editor, LookUpEdit).Properties, RepositoryItem)).GetDisplayText(e.ParametersInformation(9).Parameter.Value)


        ' Values are read after submission, so they reflect what the user chose rather than the
        ' defaults set before show.
        Dim fdate As Date = CDate(report.Parameters("FromDate").Value)
        Dim tDate As Date = CDate(report.Parameters("ToDate").Value)
        Dim FundF As Integer = CInt(report.Parameters("FromFund").Value)
        Dim FundT As Integer = CInt(report.Parameters("ToFund").Value)
        Dim ProjectF As Integer = CInt(report.Parameters("FromProject").Value)
        Dim ProjectT As Integer = CInt(report.Parameters("ToProject").Value)
        Dim AccountF As Integer = CInt(report.Parameters("FromAccount").Value)
        Dim AccountT As Integer = CInt(report.Parameters("ToAccount").Value)
        Dim CurrencyF As Integer = CInt(report.Parameters("FromCurrency").Value)
        Dim CurrencyT As Integer = CInt(report.Parameters("ToCurrency").Value)


        ' Adding before removing leaves the hidden fund bands outside the Bands collection,
        ' whether or not they were in it beforehand.
        If Not (report.Parameters("ShowFund").Value) Then
            GHFund.Visible = False
            GFFund.Visible = False
            Me.Bands.Add(CType(GHFund, DevExpress.XtraReports.UI.Band))
            Me.Bands.Add(CType(GFFund, DevExpress.XtraReports.UI.Band))
            Me.Bands.Remove(CType(GHFund, DevExpress.XtraReports.UI.Band))
            Me.Bands.Remove(CType(GFFund, DevExpress.XtraReports.UI.Band))
        Else
            ' Re-adds the same band objects saved before show, so grouping by fund returns after
            ' an earlier run with ShowFund off.
            Me.Bands.Add(CType(ghfund2, DevExpress.XtraReports.UI.Band))
            Me.Bands.Add(CType(gffund2, DevExpress.XtraReports.UI.Band))
            GHFund.Visible = True
            GFFund.Visible = True
        End If

        ' The account header, account footer and Detail bands are switched together, so with
        ' details off only the fund-level bands can print.
        If Not (report.Parameters("ShowDetails").Value) Then
            GHAccount.Visible = False
            GFAccount.Visible = False
            Detail.Visible = False
        Else
            GHAccount.Visible = True
            GFAccount.Visible = True
            Detail.Visible = True
        End If

        ' Fits the printed document to one page across.
        CType(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' The argument order must match the adapter's fill signature: dates, then From/To pairs
        ' for fund, project, account and currency.
        Me.DataAdapter.fill(Balance_Sheet_DS1.SP_Projects_Vouchers, fdate, tDate, FundF, FundT, ProjectF, ProjectT, AccountF, AccountT, CurrencyF, CurrencyT)

    End Sub

    ''' <summary>
    ''' Picks the stored header by orientation: "LandscapeHeader" when landscape, otherwise
    ''' "Header". This runs on every page header print; the first run opens a data layer and unit
    ''' of work that later runs reuse.
    ''' </summary>
    Private Sub PageHeader_BeforePrint_1(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PageHeader.BeforePrint
        ' The Landscape setting chooses which stored header record is loaded, so both names must
        ' exist in ReportData for both orientations to work.
        If (MyBase.Landscape) Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        ' Only one name is matched, so sorting by Name does not fix which record comes first when
        ' several share that name.
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Dim myconnstr As String = UpdaterConnectionString.ConnectionStr
        ' The data layer is built only on the first print, so every later page reuses the same
        ' unit of work instead of opening new connections.
        If objectSpace Is Nothing Then
            ' AutoCreateOption.None means the schema must already exist; no tables are created.
            Dim dl As IDataLayer = XpoDefault.GetDataLayer(myconnstr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
            uow = New UnitOfWork(dl)
            objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        End If
        ' Passing False to the patcher leaves deleted objects out of the query.
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))
        ' A top count of 0 means no limit, and True forces a fresh load from the database rather
        ' than cached objects.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' Requires at least one ReportData with the chosen name; the first match is loaded into
        ' the subreport on every header print.
        XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)
    End Sub

End Class
