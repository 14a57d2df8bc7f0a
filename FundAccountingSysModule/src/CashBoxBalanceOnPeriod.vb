' A report that lists cash-box balances over a date range, with a header layout loaded from the
' database. The constructor opens an XPO unit of work and object space, which stay open until
' Disposed releases them. It then loads a stored ReportData layout into XrSubreport1. Before the
' parameter prompt, the dates and flags get defaults and the account picker is filled. On submit,
' the stored-procedure table is filled from the chosen values, and the captions, group headers and
' subreport position are set.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports System.Linq
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo.Generators
Imports DevExpress.XtraEditors

Public Class CashBoxBalanceOnPeriod

#Region "Variables"
    Private Reports As ICollection
    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private UsersClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private criteria As DevExpress.Data.Filtering.CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Private products As ICollection
    Private objectSpace As XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Releases the data layer and object space the constructor created, since they stay open for
    ''' the report's whole lifetime.
    ''' </summary>
    Private Sub CashBoxBalanceOnPeriod_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
#End Region

    Private Sub CashBoxBalanceOnPeriod_ParametersRequestBeforeShow(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow

        ' Ends the default range at 23:59:59 today so today's entries are included, and starts it
        ' at 1 January of the current year.
        CType(sender, XtraReport).Parameters("ToDate").Value = New Date(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        CType(sender, XtraReport).Parameters("FromDate").Value = New Date(DateTime.Now.Year, 1, 1, 0, 0, 0)
        CType(sender, XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, XtraReport).Parameters("ShowAllFunds").Value = True


        ' Replaces the editor of the third prompt parameter with a multi-select list; the submit
        ' handler reads the same index back as a CheckedComboBoxEdit.
        Dim editor As New CheckedComboBoxEdit
        e.ParametersInformation(2).Editor = editor
        ' The account table is refilled each time the prompt shows, then each row is added with
        ' serialno as value and nativename as display text, unchecked.
        Me.CashBoxAccountParameterTableAdapter1.Fill(Me.DataSet_DBDetail1.CashBoxAccountParameter)
        For ix As Integer = 0 To DataSet_DBDetail1.CashBoxAccountParameter.Count - 1
            editor.Properties.Items.Add(DataSet_DBDetail1.CashBoxAccountParameter(ix).serialno, DataSet_DBDetail1.CashBoxAccountParameter(ix).nativename, CheckState.Unchecked, True)
        Next

    End Sub

    Private Sub CashBoxBalanceOnPeriod_ParametersRequestSubmit(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim rEp As XtraReport = CType(sender, XtraReport)

        Dim xdataab As New DataSet_DBDetail
        Dim adpab As New DataSet_DBDetailTableAdapters.SP_CashBoxBalance_ReportTableAdapter
        Dim sd As Date = CType(Parameters("FromDate").Value, Date)
        Dim ed As Date = CType(rEp.Parameters("ToDate").Value, Date)
        ' Moves the end date to the end of its day, so 15/03 at 10:00 becomes 15/03 at 23:59:59.
        ed = New Date(ed.Year, ed.Month, ed.Day, 23, 59, 59)
        Dim CashBoxNo As String = CType(rEp.Parameters("CashBoxAccount").Value, String)
        Dim FromFund As Integer = CType(rEp.Parameters("FromFund").Value, Integer)
        Dim ToFund As Integer = CType(rEp.Parameters("ToFund").Value, Integer)
        Dim ShowAllAccounts As Boolean = CType(rEp.Parameters("ShowAllAccounts").Value, Boolean)
        Dim ShowAllFunds As Boolean = CType(rEp.Parameters("ShowAllFunds").Value, Boolean)
        Dim ShowZeroBalance As Boolean = CType(rEp.Parameters("ShowZeroBalance").Value, Boolean)
        Dim ShowLocalAmounts As Boolean = CType(rEp.Parameters("ShowLocalAmounts").Value, Boolean)
        Dim GroupFund As Boolean = CType(rEp.Parameters("GroupFund").Value, Boolean)
        Dim RunPeriod As Integer = UpdaterConnectionString.RunPeriod
        ' Arguments are positional and must follow the adapter's Fill signature, ending with the
        ' RunPeriod taken from UpdaterConnectionString.
        Me.DataAdapter.Fill(DataSet_DBDetail1.SP_CashBoxBalance_Report_OnPeriod, sd, ed, CashBoxNo, FromFund, ToFund, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts, RunPeriod)

        XrLabel9.Text = Format(rEp.Parameters("ToDate").Value, "dd/MM/yyyy")
        XrLabel6.Text = Format(rEp.Parameters("FromDate").Value, "dd/MM/yyyy")
        If ShowAllAccounts Then
            ' A fixed caption replaces the account list when all accounts are shown.
            XrLabel11.Text = "كافة الحسابات"
        Else
            ' Turns the checked values back into their display names for the header caption.
            XrLabel11.Text = CType(CType(e.ParametersInformation(2).Editor, CheckedComboBoxEdit).Properties, DevExpress.XtraEditors.Repository.RepositoryItem).GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If
        If ShowAllFunds Then
            XrLabel7.Text = "كافة الموازنات"
        Else
            ' Prompt parameters at indices 3 and 4 are the from and to fund lookups; their display
            ' texts form a range caption.
            XrLabel7.Text = CType(CType(e.ParametersInformation(3).Editor, LookUpEdit).Properties, DevExpress.XtraEditors.Repository.RepositoryItem).GetDisplayText(e.ParametersInformation(3).Parameter.Value) _
            & "  إلى  " & CType(CType(e.ParametersInformation(4).Editor, LookUpEdit).Properties, DevExpress.XtraEditors.Repository.RepositoryItem).GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        End If

        ' Exactly one of the two group headers is shown, and GroupFund selects GroupHeader1.
        If Not GroupFund Then
            GroupHeader2.Visible = True
            GroupHeader1.Visible = False
        Else
            GroupHeader1.Visible = True
            GroupHeader2.Visible = False
        End If

        XrLabel4.Text = Me.Name

        CType(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' Centres the subreport horizontally: with PageWidth 850 and a subreport width of 600, its
        ' X becomes 125.
        XrSubreport1.LocationF = New Point((PageWidth / 2) - (XrSubreport1.ReportSource.PageWidth / 2), 0)
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)

    End Sub

    Public Sub New()

        InitializeComponent()
        '// Create the Filter Criteria
        If Landscape Then
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "Header")
        End If

        '// Create the Sorting Criteria
        sortProps = New SortingCollection(Nothing)
        ' Matching layouts are ordered by Name, so the first one in that order is used.
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        '// Initialize the session, UnitOfWork and XPObjectspace.
        Dim dl As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New UnitOfWork(dl)
        Me.objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)

        '// Get the ReportData business objects
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' The first ReportData in the result supplies the header layout, loaded through the same
        ' object space.
        XrSubreport1.ReportSource = CType(Reports.Cast(Of Object)().ElementAtOrDefault(0), ReportData).LoadReport(objectSpace)

    End Sub

End Class
