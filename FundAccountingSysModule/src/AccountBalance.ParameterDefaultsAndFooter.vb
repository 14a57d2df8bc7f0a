' Sets starting parameter values before the parameter prompt appears. When the report footer is
' about to print, it reruns the account balance fill using the chosen filters and binds the result
' to four pivot grids. The Level parameter then picks one grid to show. All four grids are placed
' at the same spot, so the visible one always sits in the same area of the footer. The footer data
' is refilled on every print, so it reflects the parameter values at print time.
Imports System.Drawing
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports FundAccountingSys.[Module].AccountBalanceDSTableAdapters
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.XtraReports.Parameters

Partial Public Class AccountBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    ' Setup default parameter values before showing the report.
    Private Sub AccountBalanceReport_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' The sender is the report raising the event, so this writes to its own parameters. ToDate
        ' gets the current date including the time of day. Other parameters keep whatever values
        ' they already hold.
        CType(sender, XtraReport).Parameters("ToDate").Value = Date.Now
        CType(sender, XtraReport).Parameters("ShowAllAccounts").Value = False
    End Sub

    Private Sub ReportFooter_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles ReportFooter.BeforePrint
        ' Each value is converted explicitly. A value that cannot be converted raises an
        ' InvalidCastException, and the footer does not print.
        Dim ToDate As Date = CDate(Parameters("ToDate").Value)
        Dim Account As Integer = CInt(Parameters("Account").Value)
        Dim AccountTypeFrom As Integer = CInt(Parameters("AccountTypeFrom").Value)
        Dim AccountTypeTo As Integer = CInt(Parameters("AccountTypeTo").Value)
        Dim AccountClassificationFrom As Integer = CInt(Parameters("AccountClassificationFrom").Value)
        Dim AccountClassificationTo As Integer = CInt(Parameters("AccountClassificationTo").Value)
        Dim AccountGroupFrom As Integer = CInt(Parameters("AccountGroupFrom").Value)
        Dim AccountGroupTo As Integer = CInt(Parameters("AccountGroupTo").Value)
        Dim FundFrom As Integer = CInt(Parameters("FundFrom").Value)
        Dim FundTo As Integer = CInt(Parameters("FundTo").Value)
        Dim ActivityFrom As Integer = CInt(Parameters("ActivityFrom").Value)
        Dim ActivityTo As Integer = CInt(Parameters("ActivityTo").Value)
        Dim CostCenterFrom As Integer = CInt(Parameters("CostCenterFrom").Value)
        Dim CostCenterTo As Integer = CInt(Parameters("CostCenterTo").Value)
        Dim SectorFrom As Integer = CInt(Parameters("SectorFrom").Value)
        Dim SectorTo As Integer = CInt(Parameters("SectorTo").Value)
        Dim ProjectFrom As Integer = CInt(Parameters("ProjectFrom").Value)
        Dim ProjectTo As Integer = CInt(Parameters("ProjectTo").Value)
        Dim FundSourceFrom As Integer = CInt(Parameters("FundSourceFrom").Value)
        Dim FundSourceTo As Integer = CInt(Parameters("FundSourceTo").Value)
        Dim ShowAllAccounts As Boolean = CBool(Parameters("ShowAllAccounts").Value)
        Dim ShowZeroBalance As Boolean = CBool(Parameters("ShowZeroBalance").Value)
        Dim ShowLocalAmounts As Boolean = CBool(Parameters("ShowLocalAmounts").Value)

        ' The table is emptied before each fill. Without this, printing the footer again would add
        ' the same rows a second time and inflate the pivot totals.
        FundGroupAdapter.ClearBeforeFill = True
        ' Arguments are matched by position to the Fill parameter list. Here the project range is
        ' passed before the sector range, which is not the order in which they were read above.
        FundGroupAdapter.Fill(FundGroupDataSet.SP_AccountBalance_Report, ToDate, Account, AccountTypeFrom, AccountTypeTo, AccountClassificationFrom, AccountClassificationTo, AccountGroupFrom, AccountGroupTo, FundFrom, FundTo, ActivityFrom, ActivityTo, CostCenterFrom, CostCenterTo, ProjectFrom, ProjectTo, SectorFrom, SectorTo, FundSourceFrom, FundSourceTo, ShowAllAccounts, ShowZeroBalance, ShowLocalAmounts)

        ' All four grids share the one dataset just filled, so a single fill serves whichever grid
        ' is shown.
        PivotGroupTotal.DataSource = FundGroupDataSet
        PivotAccountTotal.DataSource = FundGroupDataSet
        PivotTypeTotal.DataSource = FundGroupDataSet
        PivotClassTotal.DataSource = FundGroupDataSet

        ' Levels 1 to 4 show the account, group, class or type grid in that order. For example,
        ' Level 3 shows only the class grid. Any other value matches no case, so each grid keeps
        ' its existing visibility.
        Select Case report.Parameters("Level").Value
            Case 1
                PivotAccountTotal.Visible = True
                PivotGroupTotal.Visible = False
                PivotTypeTotal.Visible = False
                PivotClassTotal.Visible = False
            Case 2
                PivotAccountTotal.Visible = False
                PivotGroupTotal.Visible = True
                PivotTypeTotal.Visible = False
                PivotClassTotal.Visible = False
            Case 3
                PivotAccountTotal.Visible = False
                PivotGroupTotal.Visible = False
                PivotClassTotal.Visible = True
                PivotTypeTotal.Visible = False
            Case 4
                PivotAccountTotal.Visible = False
                PivotGroupTotal.Visible = False
                PivotClassTotal.Visible = False
                PivotTypeTotal.Visible = True
        End Select

        ' The grids are stacked at the same point. Because only one is visible, the footer height
        ' is set to one fixed value that fits a single grid.
        PivotAccountTotal.LocationF = New PointF(22.92F, 35.0F)
        PivotGroupTotal.LocationF = New PointF(22.92F, 35.0F)
        PivotTypeTotal.LocationF = New PointF(22.92F, 35.0F)
        PivotClassTotal.LocationF = New PointF(22.92F, 35.0F)
        ReportFooter.HeightF = 115.62497F
    End Sub

End Class
