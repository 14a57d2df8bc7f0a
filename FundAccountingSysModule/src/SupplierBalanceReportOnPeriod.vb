' Builds a supplier balance report for a date range. The constructor loads a stored header report
' through its own XPO data layer and attaches it as a subreport. Before the parameter panel opens,
' default dates and "show all" flags are filled in. On submit, the parameter values go to a table
' adapter that fills the report's dataset, the header labels are set from those values, and one of
' two group headers is chosen. The data layer and object space built in the constructor are
' disposed when the report is disposed.
Option Infer On
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Helpers
Imports DevExpress.Xpo.Generators
Imports System.Data.OleDb
Imports DevExpress.Xpo.DB.Helpers
Imports DevExpress.Data.PivotGrid.Criteria
Imports DevExpress.Data
Imports DevExpress.Xpo.DB
Imports DevExpress.Utils
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Xpo.Metadata

Imports System.Collections.Generic
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp

Public Class SupplierBalanceReportOnPeriod
    Private Reports As System.Collections.ICollection
    Private productClass As XPClassInfo
    Private UsersClass As XPClassInfo
    ''' <summary>
    ''' Filters stored report records by name; the constructor sets it to the landscape or portrait
    ''' header name depending on the report's orientation.
    ''' </summary>
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Private products As System.Collections.ICollection

    ''' <summary>
    ''' The object space and unit of work are built once in the constructor over a dedicated data
    ''' layer, and both are released in the Disposed handler.
    ''' </summary>
    Private objectSpace As XPObjectSpace
    Private uow As UnitOfWork
    ''' <summary>
    ''' Disposes the data layer that the constructor created for the unit of work, then the object
    ''' space that wraps it.
    ''' </summary>
    Private Sub SupplierBalanceReportOnPeriod_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub


    Private Sub SupplierBalanceReportOnPeriod_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' The default range runs from midnight on January 1 of the current year to 23:59:59 today,
        ' so today's entries are included.
        CType(sender, XtraReport).Parameters("ToDate").Value = New DateTime(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
        CType(sender, XtraReport).Parameters("FromDate").Value = New DateTime(Date.Now.Year, 1, 1, 0, 0, 0)
        CType(sender, XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, XtraReport).Parameters("ShowAllFunds").Value = True

    End Sub

    Private Sub SupplierBalanceReportOnPeriod_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report As XtraReport = CType(sender, XtraReport)
        Dim DataSetDBDetail As New DataSet_DBDetail()
        Dim SP_SupplierBalance_ReportTableAdapter1 As New DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter()
        Dim FromDate As Date = CType(report.Parameters("FromDate").Value, Date)
        Dim ToDate As Date = CType(report.Parameters("ToDate").Value, Date)
        ' Moves ToDate to 23:59:59 of its chosen day, so a date picked at 00:00 still includes
        ' every entry made that day.
        ToDate = New DateTime(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)
        Dim BalanceType As Integer = CInt(report.Parameters("BalanceType").Value)

        Dim SupplierAccount As Integer = CInt(report.Parameters("SupplierAccount").Value)
        Dim FromFund As Integer = CInt(report.Parameters("FromFund").Value)
        Dim ToFund As Integer = CInt(report.Parameters("ToFund").Value)
        Dim SupplierCategory As Integer = CInt(report.Parameters("SupplierCategory").Value)
        Dim SupplierType As Integer = CInt(report.Parameters("SupplierType").Value)
        Dim ShowAllAccounts As Boolean = CType(report.Parameters("ShowAllAccounts").Value, Boolean)
        Dim ShowAllFunds As Boolean = CType(report.Parameters("ShowAllFunds").Value, Boolean)
        Dim ShowZeroBalance As Boolean = CType(report.Parameters("ShowZeroBalance").Value, Boolean)
        Dim ShowLocalAmounts As Boolean = CType(report.Parameters("ShowLocalAmounts").Value, Boolean)
        Dim Currency As Integer = CInt(report.Parameters("Currency").Value)
        Dim Supplier As Integer = CInt(report.Parameters("Parameter1").Value)
        Dim GroupFund As Boolean = CType(report.Parameters("GroupFund").Value, Boolean)
        Dim Runperiod As Integer = UpdaterConnectionString.RunPeriod


        ' Passes fifteen values to the adapter, ending with the run period taken from
        ' UpdaterConnectionString, and fills the dataset the report is bound to.
        DataAdapter.Fill(DataSet_DBDetail1.SP_SupplierBalance_Report_OnPeriod, FromDate, ToDate, BalanceType, SupplierAccount, FromFund, ToFund, SupplierCategory, SupplierType, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts, Currency, Supplier, Runperiod)
        If Currency = 0 Then
            XrLabel15.Text = "كافة العملات"
        Else
            ' For a specific currency, the caption is the display text that the lookup editor at
            ' position 12 shows for its current value.
            XrLabel15.Text = CType(e.ParametersInformation(12).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(12).Parameter.Value)
        End If
        XrLabel6.Text = Format(report.Parameters("FromDate").Value, "dd/MM/yyyy")


        XrLabel16.Text = Format(report.Parameters("ToDate").Value, "dd/MM/yyyy")


        If ShowAllAccounts Then
                XrLabel11.Text = "كافة الحسابات"
            Else
                XrLabel11.Text = CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)

            End If

            If ShowAllFunds Then
                XrLabel7.Text = "كافة الموازنات"
            Else
                ' The fund caption joins the display text of the editor at position 5 and the
                ' editor at position 4 with a fixed separator.
                XrLabel7.Text = CType(e.ParametersInformation(5).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value) + "  إلى  " + CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)

            End If


            ' Only BalanceType values 0, 1 and 2 set a title; any other value leaves the designed
            ' title text unchanged.
            If BalanceType = 0 Then
                XrLabel1.Text = "تقرير أرصدة الذمم بكافة العملات"
            ElseIf BalanceType = 1 Then
                XrLabel1.Text = "تقرير أرصدة الذمم المدينة بكافة العملات"
            ElseIf BalanceType = 2 Then
                XrLabel1.Text = "تقرير أرصدة الذمم الدائنة بكافة العملات"
            End If

            If SupplierType = 0 Then
                XrLabel8.Text = "جميع أنواع الذمم"
            Else
                XrLabel8.Text = CType(e.ParametersInformation(7).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(7).Parameter.Value)

            End If

            If SupplierCategory = 0 Then
                XrLabel9.Text = "جميع تصنيفات الذمم"
            Else
                XrLabel9.Text = CType(e.ParametersInformation(6).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(6).Parameter.Value)

            End If


        ' Exactly one group header is shown: GroupHeader1 when grouping by fund, otherwise
        ' GroupHeader2.
        If GroupFund = False Then
            GroupHeader2.Visible = True
            GroupHeader1.Visible = False
        Else
            GroupHeader1.Visible = True
            GroupHeader2.Visible = False
        End If

        CType(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' Shows the report's own Name property as a caption.
        XrLabel12.Text = Name

        ' Centers the header subreport horizontally. For example, a page width of 850 and a
        ' subreport width of 650 give an x position of 425 − 325 = 100.
        Me.XrSubreport1.LocationF = New Point(CInt((PageWidth / 2) - (XrSubreport1.ReportSource.PageWidth / 2)), 0)
        Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)

    End Sub


    Public Sub New()
        InitializeComponent()
        ' Orientation is read after InitializeComponent, so the designer's Landscape setting
        ' decides which stored header is loaded.
        If Me.Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")

        Else
            criteria = New BinaryOperator("Name", "Header")
        End If

        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DB.SortingDirection.Ascending))
        ' AutoCreateOption.None means the schema is never created or changed; the tables must
        ' already exist in the database at UpdaterConnectionString.ConnectionStr.
        Dim dataLayer As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New UnitOfWork(dataLayer)

        objectSpace = New XPObjectSpace(uow, DevExpress.ExpressApp.XafTypesInfo.Instance)
        Me.patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))

        ' Fetches the matching ReportData records sorted by Name, using the patcher built just
        ' above.
        Me.Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' Uses the first matching record as the header, so at least one stored report with the
        ' expected name must exist.
        Me.XrSubreport1.ReportSource = CType(Reports(0), DevExpress.Persistent.BaseImpl.ReportData).LoadReport(objectSpace)

    End Sub
End Class
