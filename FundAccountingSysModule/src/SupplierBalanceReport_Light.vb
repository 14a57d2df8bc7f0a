' Builds a supplier balance report whose rows come from a stored-procedure table adapter once the
' user submits the parameter form. The constructor opens its own XPO data layer, unit of work and
' object space, then reads a stored ReportData header layout and plugs it in as the subreport.
' ParametersRequestBeforeShow seeds the date range, and ParametersRequestSubmit reads every
' parameter, fills the bound dataset and writes the header captions. The Disposed handler releases
' the data layer and object space opened in the constructor.
Imports DevExpress.Printing
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Generators
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo.Metadata
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data.Filtering

Partial Public Class SupplierBalanceReport_Light
    Inherits DevExpress.XtraReports.UI.XtraReport
    Private Reports As ICollection
    Private productClass As XPClassInfo
    Private UsersClass As XPClassInfo
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Private products As ICollection
    ''' <summary>
    ''' Created in the constructor and kept for the report's lifetime, because the subreport layout
    ''' is loaded through it.
    ''' </summary>
    Private objectSpace As XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Releases the data layer and object space that this report instance created.
    ''' </summary>
    Private Sub SupplierBalanceReport_Light_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub

    Private Sub SupplierBalanceReport_Light_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' ToDate defaults to the last second of today, so entries made later today still fall in
        ' range; a run at 10:00 gets 23:59:59 of the same day.
        CType(sender, XtraReport).Parameters("ToDate").Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        ' FromDate defaults to midnight on 1 January of the current year, making the default range
        ' year to date.
        CType(sender, XtraReport).Parameters("FromDate").Value = New DateTime(DateTime.Now.Year, 1, 1, 0, 0, 0)
    End Sub

    Private Sub SupplierBalanceReport_Light_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report As XtraReport = CType(sender, XtraReport)
        Dim DS1 As New DataSet_DBDetail
        Dim SP1 As New FundAccountingSys.Module.DataSet_DBDetailTableAdapters.SP_SupplierBalance_ReportTableAdapter
        Dim FromDate As DateTime = CType(report.Parameters("FromDate").Value, DateTime)
        Dim ToDate As DateTime = CType(report.Parameters("ToDate").Value, DateTime)

        ' Whatever time the chosen ToDate carries, it is moved to 23:59:59 so the whole end day is
        ' included.
        ToDate = New DateTime(ToDate.Year, ToDate.Month, ToDate.Day, 23, 59, 59)

        ' A zero in any of the lookup parameters selects a fixed caption below instead of the
        ' editor's display text.
        Dim BalanceType As Integer = CType(report.Parameters("BalanceType").Value, Integer)
        Dim SupplierAccount As Integer = CType(report.Parameters("SupplierAccount").Value, Integer)
        Dim Fund As Integer = CType(report.Parameters("Fund").Value, Integer)
        Dim ShowZeroBalance As Boolean = CType(report.Parameters("ShowZeroBalance").Value, Boolean)
        Dim Currency As Integer = CType(report.Parameters("Currency").Value, Integer)
        Dim SupplierNo As Integer = CType(report.Parameters("SupplierNo").Value, Integer)
        ' RunPeriod comes from the shared connection settings, not from the parameter form.
        Dim RunPeriod As Integer = UpdaterConnectionString.RunPeriod
        ' Fills the designer dataset table the report is bound to; the arguments are positional
        ' and must match the adapter's Fill signature in order.
        Me.DataAdapter.Fill(DataSet_DBDetail1.SP_SupplierBalance_Report, FromDate, ToDate, BalanceType, SupplierAccount, Fund, Fund, 0, 0, 1, 1, ShowZeroBalance, 0, Currency, SupplierNo, RunPeriod)

        If Currency = 0 Then
            CurrencyLabel.Text = "جميع العملات"
        Else
            ' ParametersInformation is indexed by position (3 account, 4 supplier, 5 currency, 6
            ' fund), so reordering the report parameters would show text from the wrong editor.
            CurrencyLabel.Text = CType(e.ParametersInformation(5).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value)
        End If

        If SupplierAccount = 0 Then
            AccountLabel.Text = "جميع الحسابات"
        Else
            AccountLabel.Text = CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        End If

        If Fund = 0 Then
            FundLabel.Text = "جميع الموازنات"
        Else
            FundLabel.Text = CType(e.ParametersInformation(6).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(6).Parameter.Value)
        End If
        '<><><><><>SupplierNo Start
        If SupplierNo = 0 Then
            SupplierLabel.Text = "جميع الذمم"
        Else
            SupplierLabel.Text = CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        End If
        '<><><><><>SupplierNo Finish
        '<><><><><>Report Name Start
        If BalanceType = 0 Then
            ReportNamelabel.Text = "تقرير أرصدة الذمم المدينة والدائنة"
        ElseIf BalanceType = 1 Then
            ReportNamelabel.Text = "تقرير أرصدة الذمم المدينة"
        ElseIf BalanceType = 2 Then
            ReportNamelabel.Text = "تقرير أرصدة الذمم الدائنة"
        End If
        '<><><><><>Report Name Finish
        ReportTechNamelabel.Text = Me.Name

    End Sub

    Public Sub New()
        InitializeComponent()
        '<><><Start Get Main Report
        If Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "A4Header")
        End If
        '<><><Finish Get Main Report
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ' AutoCreateOption.None means the database schema is neither created nor altered by this
        ' connection.
        Dim dataLayer As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        Me.uow = New DevExpress.Xpo.UnitOfWork(dataLayer)
        Me.objectSpace = New XPObjectSpace(uow, DevExpress.ExpressApp.XafTypesInfo.Instance)
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))
        ' A top count of 0 returns every matching ReportData record, ordered by Name.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        Me.uow.Connect()
        ' The first matching record loads its layout through the same object space into the
        ' subreport.
        Me.XrSubreport1.ReportSource = CType(CType(Reports, Collections.IEnumerable).Cast(Of Object).ElementAtOrDefault(0), ReportData).LoadReport(objectSpace)
    End Sub

End Class
