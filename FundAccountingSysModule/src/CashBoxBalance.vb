' Builds a printable cash box balance report whose rows come from a stored procedure, with a
' stored header layout shown as a subreport. The constructor opens a separate data layer and
' object space and loads the header report chosen by page orientation. Before the parameter panel
' shows, defaults are set. On submit, the parameter values fill the dataset and set the header
' labels. Disposing the report releases the data layer and object space opened for the header.
Imports System.Drawing
Imports System.Drawing.Printing
Imports  System
Imports  System.Collections.Generic
Imports  System.ComponentModel
Imports  DevExpress.XtraReports.UI
Imports  DevExpress.ExpressApp.Editors
Imports  DevExpress.Persistent.BaseImpl
Imports  DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Imports System.Data.SqlClient
Public Class CashBoxBalance

    ''' <summary>
    ''' Stored ReportData rows whose Name matches the orientation criteria; only the first is used
    ''' as the subreport source.
    ''' </summary>
    Private Reports As ICollection
   

    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo

    Private UsersClass As DevExpress.Xpo.Metadata.XPClassInfo
   
    ''' <summary>
    ''' Name filter chosen in the constructor: "LandscapeHeader" for landscape pages, otherwise
    ''' "Header".
    ''' </summary>
    Private criteria As DevExpress.Data.Filtering.CriteriaOperator

    Private sortProps As DevExpress.Xpo.SortingCollection
    Dim sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher

    Private products As ICollection
    Private objectSpace As DevExpress.ExpressApp.Xpo.XPObjectSpace

    Private uow As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Both objects were created in the constructor, so the report owns them and must release them
    ''' here.
    ''' </summary>
    Private Sub CashBoxBalance_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub


    ''' <summary>
    ''' Defaults: today as the cut-off date, with all accounts and all funds selected.
    ''' </summary>
    Private Sub CashBoxBalance_ParametersRequestBeforeShow(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        CType(sender, XtraReport).Parameters("ToDate").Value = Date.Now
        CType(sender, XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, XtraReport).Parameters("ShowAllFunds").Value = True

    End Sub


    Private Sub CashBoxBalance_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit

        Dim rep As XtraReport = CType(sender, XtraReport)

        Dim DT As New DataSet_DBDetail
        Dim DA As New DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter
        Dim ToDate As Date = CDate(rep.Parameters("ToDate").Value)
        Dim CashBoxAccount As Integer = CInt(rep.Parameters("CashBoxAccount").Value)
        Dim FromFund As Integer = CInt(rep.Parameters("FromFund").Value)
        Dim ToFund As Integer = CInt(rep.Parameters("ToFund").Value)
        Dim ShowAllAccounts As Boolean = CBool(rep.Parameters("ShowAllAccounts").Value)
        Dim ShowAllFunds As Boolean = CBool(rep.Parameters("ShowAllFunds").Value)
        Dim ShowZeroBalance As Boolean = CBool(rep.Parameters("ShowZeroBalance").Value)
        Dim ShowLocalAmounts As Boolean = CBool(rep.Parameters("ShowLocalAmounts").Value)
        ' Fills the bound dataset table from the stored procedure, passing the eight parameter
        ' values in the order the adapter declares them.
        DataAdapter.Fill(DataSet_DBDetail1.SP_CashBoxBalance_Report, ToDate, CashBoxAccount, FromFund, ToFund, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts)
        XrLabel6.Text = Format(rep.Parameters("ToDate").Value, "dd/MM/yyyy")
        ' When all accounts are shown, the label gets fixed text; otherwise it shows the account
        ' number plus the display text of its lookup editor.
        If ShowAllAccounts Then
            XrLabel11.Text = "كافة الحسابات"
        Else
            ' Assumes parameter slots 1, 2 and 3 use LookUpEdit editors for the account, the
            ' from-fund and the to-fund, so reordering parameters breaks these casts.
            XrLabel11.Text = CashBoxAccount.ToString & " - " & CType(e.ParametersInformation(1).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(1).Parameter.Value)
        End If

        If ShowAllFunds Then
            XrLabel7.Text = "كافة الموازنات"
        Else
            XrLabel7.Text = FromFund.ToString & " - " & CType(e.ParametersInformation(2).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value) & "  إلى  " & ToFund.ToString & " - " & CType(e.ParametersInformation(3).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        End If
        XrLabel4.Text = Me.Name
        CType(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' Centers the subreport horizontally, e.g. a page width of 850 and a subreport width of
        ' 650 give x = 425 - 325 = 100.
        XrSubreport1.LocationF = New Point(CInt(Me.PageWidth / 2 - XrSubreport1.ReportSource.PageWidth / 2), 0)
        Me.Margins = New Printing.Margins(50, 50, 50, 50)
    End Sub


    Public Sub New()
        MyBase.New()

        InitializeComponent()
        ' Checked after InitializeComponent so that the designer's orientation setting is already
        ' applied.
        If Me.Landscape Then
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "Header")
        End If


        sortProps = New DevExpress.Xpo.SortingCollection(Nothing)
        sortProps.Add(New DevExpress.Xpo.SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

        ' A dedicated data layer on the updater connection string, with schema creation turned
        ' off.
        Dim dl As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New DevExpress.Xpo.UnitOfWork(dl)
        objectSpace = New DevExpress.ExpressApp.Xpo.XPObjectSpace(uow, DevExpress.ExpressApp.XafTypesInfo.Instance)
        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        ' Fetches the matching ReportData rows sorted by Name.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)

        uow.Connect()
        ' Requires at least one matching header row; the first one found becomes the subreport
        ' layout.
        XrSubreport1.ReportSource = CType(Reports(0), DevExpress.Persistent.BaseImpl.ReportData).LoadReport(objectSpace)

    End Sub

End Class
