' Builds a bank balance report whose header subreport is a stored report layout loaded through
' XPO. The constructor opens a dedicated data layer, unit of work and object space, then picks the
' "Header" or "LandscapeHeader" ReportData record to match the page orientation. Before the
' parameter panel opens, the report seeds default values. On submit, it fills the dataset table
' from the stored procedure, writes the header labels and positions the subreport. The object
' space must outlive the loaded subreport, so both the object space and its data layer are
' released only in the Disposed handler.
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.Generators
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Partial Public Class BankBalanceReport
    Dim Reports As ICollection
    Private productClass As XPClassInfo
    Private UsersClass As XPClassInfo
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Private products As ICollection
    Private objectSpace As XPObjectSpace
    Private uow As UnitOfWork
    ''' <summary>
    ''' Frees the objects the constructor created for this report.
    ''' </summary>
    Private Sub BankBalanceReport_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
    Private Sub BankBalanceReport_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' ToDate defaults to the current moment, and both show-all flags start as True.
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ToDate").Value = Date.Now
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllFunds").Value = True
    End Sub

    Private Sub BankBalanceReport_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit

        Dim report As DevExpress.XtraReports.UI.XtraReport = CType(sender, DevExpress.XtraReports.UI.XtraReport)


        Dim MyDataSet As New DataSet_DBDetail
        Dim MyDataAdapter As New DataSet_DBDetailTableAdapters.SP_BankBalance_ReportTableAdapter
        Dim ToDate As Date = CType(report.Parameters("ToDate").Value, Date)
        Dim BankAccount As Integer = CType(report.Parameters("BankAccount").Value, Integer)
        Dim Fund As Integer = CType(report.Parameters("Fund").Value, Integer)
        Dim ShowAllAccounts As Boolean = CType(report.Parameters("ShowAllAccounts").Value, Boolean)
        Dim ShowAllFunds As Boolean = CType(report.Parameters("ShowAllFunds").Value, Boolean)
        Dim ShowZeroBalance As Boolean = CType(report.Parameters("ShowZeroBalance").Value, Boolean)
        Dim ShowLocalAmounts As Boolean = CType(report.Parameters("ShowLocalAmounts").Value, Boolean)

        ' The parameters are passed to the stored-procedure table adapter in the order it expects,
        ' filling the table the report is bound to.
        Me.DataAdapter.Fill(DataSet_DBDetail1.SP_BankBalance_Report, ToDate, BankAccount, Fund, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts)


        XrLabel5.Text = Format(report.Parameters("ToDate").Value, "dd/MM/yyyy")

        ' Under late binding, the parameter's Object value is compared with True.
        If report.Parameters("ShowAllAccounts").Value = True Then
            XrLabel6.Text = "كافة الحسابات البنكية"
        Else
            ' This assumes the second entry of ParametersInformation is the BankAccount lookup,
            ' and the cast fails if its editor is not a LookUpEdit. The label shows "id - display
            ' text".
            XrLabel6.Text = (report.Parameters("BankAccount").Value).ToString & " - " & CType(e.ParametersInformation(1).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(1).Parameter.Value)
        End If
        If report.Parameters("ShowAllFunds").Value = True Then
            XrLabel7.Text = "كافة  الموازنات"
        Else
            XrLabel7.Text = (report.Parameters("Fund").Value).ToString & " - " & CType(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If
        XrLabel8.Text = Me.Name
        ' Scales the printed document to fit one page wide.
        report.PrintingSystem.Document.AutoFitToPagesWidth = 1


        ' Centers the subreport horizontally. For example, page 850 and subreport 750 give 425 -
        ' 375 = 50.
        XrSubreport1.LocationF = New Point(CType(PageWidth / 2 - XrSubreport1.ReportSource.PageWidth / 2, Integer), 0)

        Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)


    End Sub

    Public Sub New()
        Me.InitializeComponent()

        ' Landscape is read after InitializeComponent, so the designer's orientation decides which
        ' header record is loaded.
        If Me.Landscape = True Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

        ' AutoCreateOption.None leaves the schema untouched, so the database and tables must
        ' already exist.
        Dim DataLayer As IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New DevExpress.Xpo.UnitOfWork(DataLayer)
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)

        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        ' A top count of 0 returns every matching record, sorted by Name.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)

        'Ensure the connection is established
        uow.Connect()

        ' At least one matching ReportData record is required. Otherwise the first element is
        ' Nothing and LoadReport is called on Nothing.
        XrSubreport1.ReportSource = CType(Reports.Cast(Of Object)().ElementAtOrDefault(0), DevExpress.Persistent.BaseImpl.ReportData).LoadReport(objectSpace)

    End Sub

 
End Class
