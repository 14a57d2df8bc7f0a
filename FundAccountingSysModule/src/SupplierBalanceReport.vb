' Builds a supplier balance report whose header comes from a stored layout and whose body comes
' from a stored procedure. The constructor opens its own XPO data layer and object space, picks
' the stored ReportData record that matches the page orientation, and loads it into the header
' subreport. Before the parameter panel shows, defaults are set. On submit, the adapter fills the
' dataset with the chosen values, and the header labels are written from those same values, using
' the lookup editors' display text. Disposal releases the data layer and object space opened in
' the constructor.
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.XafTypesInfo
Imports DevExpress.Xpo.Generators
Imports DevExpress.Persistent.BaseImpl

Partial Public Class SupplierBalanceReport
#Region "Constructor"
    Public Sub New()
        InitializeComponent()

        ' Landscape is read after InitializeComponent, so the orientation set in the designer
        ' decides which header record is looked up.
        If Me.Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        ' Sorting by Name ascending gives the query a fixed order, so Reports(0) is the first
        ' match by name.
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Dim udl As IDataLayer

        ' AutoCreateOption.None leaves the schema untouched, so the tables must already exist in
        ' the target database.
        udl = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)

        uow = New UnitOfWork(udl)
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))
        ' A top count of 0 returns every match, and the final True makes XPO read from the
        ' database instead of its object cache.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' This assumes at least one header record matched; an empty result makes the index fail
        ' and the constructor throw.
        XrSubreport1.ReportSource = (CType(Reports(0), ReportData)).LoadReport(objectSpace)
    End Sub
#End Region
    Private Sub SupplierBalanceReport_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow

        ' These defaults are applied every time the panel is about to open, so earlier choices for
        ' these three parameters are overwritten.
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ToDate").Value = Date.Now
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllFunds").Value = True

    End Sub
#Region "Class Variables"
    Private Reports As ICollection
    Private productClass As XPClassInfo
    Private UsersClass As XPClassInfo
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection

    Private patcher As Generators.CollectionCriteriaPatcher
    Private products As ICollection
    Private objectSpace As XPObjectSpace
    Private uow As UnitOfWork
    ''' <summary>
    ''' Both objects were created in the constructor. Disposing them here closes the connection that
    ''' the report held open.
    ''' </summary>
    Private Sub SupplierBalanceReport_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
#End Region

    Private Sub SupplierBalanceReport_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim rep As DevExpress.XtraReports.UI.XtraReport = CType(sender, DevExpress.XtraReports.UI.XtraReport)

        Dim DataSet_DBDetail1 As DataSet_DBDetail = New DataSet_DBDetail
        Dim SP_SupplierBalance_ReportTableAdapter1 As DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter = New DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter

        Dim ToDate As Date = rep.Parameters("ToDate").Value
        Dim BalanceType As Integer = rep.Parameters("BalanceType").Value
        Dim SupplierAccount As Integer = rep.Parameters("SupplierAccount").Value
        Dim FromFund As Integer = rep.Parameters("FromFund").Value
        Dim ToFund As Integer = rep.Parameters("ToFund").Value
        Dim SupplierCategory As Integer = rep.Parameters("SupplierCategory").Value
        Dim SupplierType As Integer = rep.Parameters("SupplierType").Value
        Dim ShowAllAccounts As Boolean = rep.Parameters("ShowAllAccounts").Value
        Dim ShowAllFunds As Boolean = rep.Parameters("ShowAllFunds").Value
        Dim ShowZeroBalance As Boolean = rep.Parameters("ShowZeroBalance").Value
        Dim ShowLocalAmounts As Boolean = rep.Parameters("ShowLocalAmounts").Value
        Dim Currency As Integer = rep.Parameters("Currency").Value
        ' The argument order must match the adapter's Fill signature for the stored procedure; the
        ' labels below only describe the values passed here.
        Me.DataAdapter.Fill(Me.DataSet_DBDetail1.SP_SupplierBalance_Report, ToDate, BalanceType, SupplierAccount, FromFund, ToFund, SupplierCategory, SupplierType, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts, Currency)

        If Currency = 0 Then
            XrLabel15.Text = "كافة العملات"
        Else
            ' ParametersInformation is indexed by position in the panel. Index 10 is taken as the
            ' Currency editor, and 2, 3, 4, 5 and 6 below are taken the same way, so reordering
            ' the parameters changes which editor's text appears.
            XrLabel15.Text = CType(e.ParametersInformation(10).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(10).Parameter.Value)
        End If

        XrLabel6.Text = Format(rep.Parameters("ToDate").Value, "dd/MM/yyyy")

        If ShowAllAccounts = True Then
            XrLabel11.Text = "كافة الحسابات"
        Else
            XrLabel11.Text = SupplierAccount.ToString & " - " & CType(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If

        If ShowAllFunds = True Then
            XrLabel7.Text = "كافة الموازنات"
        Else
            ' The fund caption puts the ToFund part first, then a fixed separator word, then the
            ' FromFund part, each pairing the lookup text with its number.
            XrLabel7.Text = CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value) & " - " & ToFund.ToString & "  إلى  " & CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value) & " - " & FromFund.ToString
        End If

        ' Only values 0, 1 and 2 set a title. Any other value leaves the designer's caption in
        ' place.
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
            XrLabel8.Text = CType(e.ParametersInformation(6).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(6).Parameter.Value) & " - " & SupplierType.ToString
        End If

        If SupplierCategory = 0 Then
            XrLabel9.Text = "جميع تصنيفات الذمم"
        Else
            XrLabel9.Text = CType(e.ParametersInformation(5).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value) & " - " & SupplierCategory.ToString
        End If


        ' Scales the generated document so it fits within one page width.
        CType(sender, DevExpress.XtraReports.UI.XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1

        XrLabel12.Text = Me.Name

        ' Centers the subreport horizontally. For example, with a page width of 850 and a
        ' subreport source width of 650, x = 425 - 325 = 100.
        XrSubreport1.LocationF = New System.Drawing.Point((Me.PageWidth / 2) - (XrSubreport1.ReportSource.PageWidth / 2), 0)
        ' Sets equal 50-unit margins on every side, overriding the designer's margins on each
        ' submit.
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
    End Sub
End Class
