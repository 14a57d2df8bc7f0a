' Builds a bank balance report for a date range on top of a shared header subreport. The
' constructor opens its own XPO data layer, unit of work and object space, then loads a stored
' header layout into XrSubreport1. Before the parameter panel opens, one handler sets default
' values and fills a checked list of bank accounts. On submit, a second handler fills
' SP_BankBalance_Report_OnPeriod from those parameters, sets the caption labels and picks the
' group header. The Disposed handler releases the three XPO objects the constructor created.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl

Partial Public Class BankBalanceReportOnPeriod

#Region "Private Methods"

    Private Sub BankBalanceReportOnPeriod_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow

        ' The default range runs from January 1 of the current year up to the end of today; on 15
        ' March it is 01/01 00:00:00 to 15/03 23:59:59.
        Dim toDateParameter As DevExpress.XtraReports.Parameters.Parameter = CType(sender, XtraReport).Parameters("ToDate")

        toDateParameter.Value = New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
        Dim fromDateParameter As DevExpress.XtraReports.Parameters.Parameter = CType(sender, XtraReport).Parameters("FromDate")

        fromDateParameter.Value = New Date(Date.Now.Year, 1, 1, 0, 0, 0)

        CType(sender, XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, XtraReport).Parameters("ShowAllFunds").Value = True

        Dim editor As CheckedComboBoxEdit = New CheckedComboBoxEdit()
        ' The third parameter's editor becomes a checked combo box, and the submit handler casts
        ' it back to read its display text, so this handler has to run first.
        e.ParametersInformation(2).Editor = editor

        ' Each bank account row becomes an unchecked, enabled item whose value is its serialno and
        ' whose caption is its nativename.
        BankAccountParameterTATableAdapter1.Fill(DataSet_DBDetail1.BankAccountParameterTA)
        For i = 0 To DataSet_DBDetail1.BankAccountParameterTA.Count - 1
            editor.Properties.Items.Add(DataSet_DBDetail1.BankAccountParameterTA.Item(i).serialno, DataSet_DBDetail1.BankAccountParameterTA.Item(i).nativename, CheckState.Unchecked, True)
        Next

    End Sub

    Private Sub BankBalanceReportOnPeriod_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        With CType(sender, XtraReport)
            Dim dbDetailData As New DataSet_DBDetail
            Dim tableAdapter As New DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
            Dim ToDate As Date = .Parameters("ToDate").Value
            Dim FromDate As Date = .Parameters("FromDate").Value
            ' Moves ToDate to the last second of its day, so a date picked as 15/03 00:00 still
            ' takes in everything booked on 15/03.
            ToDate = New Date(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)
            Dim BankAccount As String = .Parameters("BankAccount").Value
            Dim Fund As Integer = .Parameters("Fund").Value
            Dim ShowAllAccounts As Boolean = .Parameters("ShowAllAccounts").Value
            Dim ShowAllFunds As Boolean = .Parameters("ShowAllFunds").Value
            Dim ShowZeroBalance As Boolean = .Parameters("ShowZeroBalance").Value
            Dim ShowLocalAmounts As Boolean = .Parameters("ShowLocalAmounts").Value
            Dim GroupFund As Boolean = .Parameters("GroupFund").Value
            ' The stored procedure also gets the running period from UpdaterConnectionString, and
            ' its arguments follow the order of the procedure's parameters.
            Dim Prd As Integer = UpdaterConnectionString.RunPeriod
            Me.DataAdapter.Fill(DataSet_DBDetail1.SP_BankBalance_Report_OnPeriod, FromDate, ToDate, BankAccount, Fund, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts, Prd)

            XrLabel10.Text = Strings.Format(.Parameters("ToDate").Value, "dd/MM/yyyy")
            XrLabel5.Text = Strings.Format(.Parameters("FromDate").Value, "dd/MM/yyyy")
            ' When all accounts are selected, a fixed caption is shown; otherwise the label shows
            ' the checked accounts as the checked combo box displays them.
            If .Parameters("ShowAllAccounts").Value = True Then XrLabel6.Text = "كافة الحسابات البنكية" Else XrLabel6.Text = CType(e.ParametersInformation(2).Editor, CheckedComboBoxEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)

            If .Parameters("ShowAllFunds").Value = True Then XrLabel7.Text = "كافة  الموازنات" Else XrLabel7.Text = CType(e.ParametersInformation(3).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)

            ' With GroupFund off only GroupHeader2 prints, and with it on only GroupHeader1
            ' prints.
            If GroupFund = False Then GroupHeader2.Visible = True : GroupHeader1.Visible = False Else GroupHeader1.Visible = True : GroupHeader2.Visible = False
            XrLabel8.Text = Me.Name
            .PrintingSystem.Document.AutoFitToPagesWidth = 1
            ' Centers the header subreport across the page; a page 850 wide and a subreport 600
            ' wide give x = 850/2 − 600/2 = 125.
            XrSubreport1.LocationF = New Point(PageWidth / 2 - XrSubreport1.ReportSource.PageWidth / 2, 0)
            Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)


        End With
    End Sub


#End Region
#Region " Xpo "

    ''' <summary>
    ''' Results of the ReportData query; only the first item is used, as the header layout.
    ''' </summary>
    Private Reports As ICollection
    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private UsersClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private criteria As DevExpress.Data.Filtering.CriteriaOperator
    Private sortProps As DevExpress.Xpo.SortingCollection
    Private sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Private products As ICollection
    ''' <summary>
    ''' The object space, unit of work and data layer live as fields so the Disposed handler can
    ''' release them in reverse order of creation.
    ''' </summary>
    Private objectSpace As XPObjectSpace
    Private uow As UnitOfWork
    Private dataLayer As IDataLayer

    Private Sub BankBalanceReportOnPeriod_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        objectSpace.Dispose()
        uow.Dispose()
        CType(dataLayer, IDisposable).Dispose()
    End Sub
    Public Sub New()
        InitializeComponent()
        ' Landscape is read after InitializeComponent so the designer setting decides which stored
        ' header, LandscapeHeader or Header, is looked up by Name.
        If Landscape = True Then
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "Header")
        End If

        sortProps = New DevExpress.Xpo.SortingCollection(Nothing)
        sortProps.Add(New DevExpress.Xpo.SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Dim layer As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, AutoCreateOption.None)
        dataLayer = layer
        uow = New UnitOfWork(layer)
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' Takes the first matching ReportData in Name order and loads its layout through this
        ' object space as the subreport source.
        XrSubreport1.ReportSource = (CType(Reports(0), ReportData)).LoadReport(objectSpace)
    End Sub

#End Region


End Class
