' Sets up the parameter dialog for the fund asset-detail report, and when the user submits it,
' reshapes the layout and loads the data. Before the dialog shows, the date range defaults to
' January 1 of the current year through the present moment. On submit, the Fund flag decides
' whether the GroupHeader7/GroupFooter7 pair stays in the report. The level parameter picks the
' one group header that stays visible and places and sizes the summary labels. The table adapter
' then fills AssetsDetails2.AssetsDetailFund with the dates, the fund range and the asset range.
Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraReports

Imports System
Imports DevExpress.XtraReports.Parameters

Partial Public Class AssetsDetailFundRep
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents StartDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents EndDate As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund1 As DevExpress.XtraReports.Parameters.Parameter
    ''' <summary>
    ''' Dataset whose AssetsDetailFund table the submit handler fills as its last step.
    ''' </summary>
    Friend WithEvents AssetsDetails2 As AssetsDetails
    Friend WithEvents Fund2 As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Fund As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents level As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents GroupHeader1 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader2 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader3 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader4 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupHeader5 As DevExpress.XtraReports.UI.GroupHeaderBand
    ''' <summary>
    ''' This header and GroupFooter26 are added to or removed from Bands on each submit, depending
    ''' on the Fund parameter.
    ''' </summary>
    Friend WithEvents GroupHeader7 As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents GroupFooter7 As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrLabel3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel13 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel20 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel19 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel18 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel17 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel27 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel26 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel25 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel24 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel23 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrLabel22 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents Asset1 As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents Asset2 As DevExpress.XtraReports.Parameters.Parameter
    Friend WithEvents AssetsBasicDeffinitionTableAdapter1 As AssetsDetailsTableAdapters.AssetsBasicDeffinitionTableAdapter

	''' <summary>
	''' Builds the bands, controls, parameters and data adapters laid out by the designer.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me.InitializeComponent()
	End Sub

	''' <summary>
	''' Runs before the parameter dialog opens, so the user sees these defaults and can still change
	''' them.
	''' </summary>
	Private Sub AssetsDetailFundRep_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
		Dim report As XtraReport = CType(sender, AssetsDetailFundRep)


		' Day and month are both 01, so "01/01/yyyy" gives January 1 whichever day/month order the
		' current culture uses.
		Dim periodStart As Date = CType("01/01/" & Date.Now.Year, Date)
		Dim periodEnd As Date = Date.Now
		report.Parameters("StartDate").Value = periodStart
		report.Parameters("EndDate").Value = periodEnd
	End Sub

	''' <summary>
	''' Parameters are looked up by name string, so renaming a designer parameter breaks these
	''' lookups at run time rather than at compile time.
	''' </summary>
	Private Sub AssetsDetailFundRep_ParametersRequestSubmit(ByVal sender As Object, ByVal e As ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
		Dim report As XtraReport = CType(sender, AssetsDetailFundRep)

		Dim periodStart As Date = CDate(report.Parameters("StartDate").Value)
		Dim periodEnd As Date = CDate(report.Parameters("EndDate").Value)
		' Concatenating with "" turns a Nothing value into an empty string, so the emptiness
		' checks below work.
		Dim Fund1 As String = report.Parameters("Fund1").Value & ""
		Dim Fund2 As String = report.Parameters("Fund2").Value & ""

		Dim Asset1 As Integer = report.Parameters("Asset1").Value
		Dim Asset2 As Integer = report.Parameters("Asset2").Value
		' An empty fund bound is sent to the query as "-1": CStr(-1) & "" gives "-1".
		If Fund1 = "" Then : Fund1 = CStr(-1) & "" : End If
		If Fund2 = "" Then : Fund2 = CStr(-1) & "" : End If

		Dim dt As Boolean = report.Parameters("Fund").Value
		Dim level As Integer = report.Parameters("level").Value

		If (report.Parameters("Fund").Value = True) Then
			dt = True
		End If


		' When Fund is false, the header and footer are left out of the report's band collection,
		' so no fund grouping is printed.
		If (Not report.Parameters("Fund").Value) Then
			GroupHeader7.Visible = False
			Me.Bands.Add(GroupHeader7)
			Me.Bands.Add(GroupFooter7)
			Me.Bands.Remove(GroupHeader7)
			Me.Bands.Remove(GroupFooter7)
		Else
			'add the band to report
			Me.Bands.Add(GroupHeader7)
			Me.Bands.Add(GroupFooter7)
			GroupHeader7.Visible = True
		End If

		' Only levels 1 to 5 are handled; any other value keeps the designer's layout and band
		' visibility.
		Select Case report.Parameters("level").Value
			Case 1
				XrLabel4.SendToBack()
				XrLabel5.SendToBack()
				XrLabel6.SendToBack()
				XrLabel8.SendToBack()
				' For example, if XrLabel13 sits at 20 with width 60, XrLabel3 starts at 80. If
				' XrLabel25 is at 100 and XrLabel22 is at 300 with width 80, the width is 280,
				' reaching XrLabel22's right edge.
				XrLabel3.LeftF = XrLabel13.LeftF + XrLabel13.WidthF
				XrLabel3.WidthF = XrLabel22.LeftF - XrLabel25.LeftF + XrLabel22.WidthF
				Detail.Visible = False

				GroupHeader5.Visible = True
				GroupHeader4.Visible = False
				GroupHeader3.Visible = False
				GroupHeader2.Visible = False
				GroupHeader1.Visible = False

			Case 2
				' At level 2, XrLabel3 takes XrLabel22's column. XrLabel4 starts after XrLabel13
				' and spans the distance from XrLabel25 to XrLabel22.
				XrLabel3.BringToFront()
				XrLabel3.LeftF = XrLabel22.LeftF
				XrLabel3.WidthF = XrLabel22.WidthF
				XrLabel4.BringToFront()
				XrLabel5.SendToBack()
				XrLabel6.SendToBack()
				XrLabel8.SendToBack()
				XrLabel4.LeftF = XrLabel13.LeftF + XrLabel13.WidthF
				XrLabel4.WidthF = XrLabel22.LeftF - XrLabel25.LeftF

				Detail.Visible = False

				GroupHeader5.Visible = False
				GroupHeader4.Visible = True
				GroupHeader3.Visible = False
				GroupHeader2.Visible = False
				GroupHeader1.Visible = False
			Case 3

				' At level 3, XrLabel3 and XrLabel4 line up with XrLabel22 and XrLabel27. XrLabel5
				' fills the gap from XrLabel25 up to XrLabel27, for example from 100 to 220,
				' giving a width of 120.
				XrLabel4.BringToFront()
				XrLabel5.BringToFront()
				XrLabel6.SendToBack()
				XrLabel8.SendToBack()
				XrLabel3.LeftF = XrLabel22.LeftF
				XrLabel3.WidthF = XrLabel22.WidthF
				XrLabel4.LeftF = XrLabel27.LeftF
				XrLabel4.WidthF = XrLabel27.WidthF
				XrLabel5.LeftF = XrLabel25.LeftF
				XrLabel5.WidthF = XrLabel27.LeftF - XrLabel25.LeftF
				Detail.Visible = False

				GroupHeader5.Visible = False
				GroupHeader4.Visible = False
				GroupHeader3.Visible = True
				GroupHeader2.Visible = False
				GroupHeader1.Visible = False

			Case 4

				' At level 4, three labels copy the columns of XrLabel22, XrLabel27 and XrLabel24,
				' and XrLabel6 fills the gap from XrLabel25 up to XrLabel24.
				XrLabel4.BringToFront()
				XrLabel5.BringToFront()
				XrLabel6.BringToFront()
				XrLabel8.SendToBack()

				XrLabel3.LeftF = XrLabel22.LeftF
				XrLabel3.WidthF = XrLabel22.WidthF
				XrLabel4.LeftF = XrLabel27.LeftF
				XrLabel4.WidthF = XrLabel27.WidthF
				XrLabel5.LeftF = XrLabel24.LeftF
				XrLabel5.WidthF = XrLabel24.WidthF
				XrLabel6.LeftF = XrLabel25.LeftF
				XrLabel6.WidthF = XrLabel24.LeftF - XrLabel25.LeftF
				Detail.Visible = False

				GroupHeader5.Visible = False
				GroupHeader4.Visible = False
				GroupHeader3.Visible = False
				GroupHeader2.Visible = True
				GroupHeader1.Visible = False
			Case 5
				' At level 5, XrLabel4's z-order is left unchanged. XrLabel8 takes the span from
				' XrLabel25 to XrLabel27 that XrLabel5 covers at level 3.
				XrLabel8.BringToFront()
				XrLabel5.SendToBack()
				XrLabel6.SendToBack()

				XrLabel3.LeftF = XrLabel22.LeftF
				XrLabel3.WidthF = XrLabel22.WidthF
				XrLabel4.LeftF = XrLabel27.LeftF
				XrLabel4.WidthF = XrLabel27.WidthF
				XrLabel8.LeftF = XrLabel25.LeftF
				XrLabel8.WidthF = XrLabel27.LeftF - XrLabel25.LeftF
				Detail.Visible = False

				GroupHeader5.Visible = False
				GroupHeader4.Visible = False
				GroupHeader3.Visible = False
				GroupHeader2.Visible = False
				GroupHeader1.Visible = True
		End Select


		' Arguments are passed in this order: start, end, fund bounds as strings, then asset
		' bounds as integers.
		Me.DataAdapter.Fill(Me.AssetsDetails2.AssetsDetailFund, periodStart, periodEnd, Fund1, Fund2, Asset1, Asset2)

	End Sub

End Class
