' Builds a monthly report with two data sources: a header subreport loaded from a stored report
' definition, and body data filled from a stored procedure when the user submits parameters. The
' constructor opens its own XPO data layer, unit of work and object space, finds the header
' definition by name and assigns it to the subreport. The Disposed handler releases that data
' layer and object space. Year and Month default to the current date before the parameter panel
' appears.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraPrinting

Partial Public Class TimesEmployeeForSchools
    Inherits DevExpress.XtraReports.UI.XtraReport
    Private x As Double
    Private objectSpace As DevExpress.ExpressApp.Xpo.XPObjectSpace
    Private uow As DevExpress.Xpo.UnitOfWork
    Private Reports As ICollection
    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private UsersClass As DevExpress.Xpo.Metadata.XPClassInfo
    Private criteria As DevExpress.Data.Filtering.CriteriaOperator
    Private sortProps As DevExpress.Xpo.SortingCollection
    Private sortPropsusers As DevExpress.Xpo.SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Private products As ICollection
    ''' <summary>
    ''' Releases the data layer and object space that the constructor created, so both must be set
    ''' before the report is disposed.
    ''' </summary>
    Private Sub TimesEmployeeForSchools_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        If Landscape Then
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "Header")

        End If
        sortProps = New DevExpress.Xpo.SortingCollection(CType(Nothing, DevExpress.Xpo.SortProperty()))
        sortProps.Add(New DevExpress.Xpo.SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ' AutoCreateOption.None keeps XPO from creating or altering the schema here, so the tables
        ' must already exist.
        Dim dl As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New DevExpress.Xpo.UnitOfWork(dl)
        objectSpace = New DevExpress.ExpressApp.Xpo.XPObjectSpace(uow, DevExpress.ExpressApp.XafTypesInfo.Instance)
        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' Only the first match is used, so a ReportData with the chosen name must exist; its
        ' loaded layout becomes the subreport's source.
        XrSubreport1.ReportSource = (CType(Reports(0), DevExpress.Persistent.BaseImpl.ReportData)).LoadReport(objectSpace)
    End Sub

    Private Sub TimesEmployeeForSchools_BeforePrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles MyBase.BeforePrint

    End Sub
    ''' <summary>
    ''' Grand totals and subtotals get the same fixed label, and all other values keep their default
    ''' text.
    ''' </summary>
    Private Sub xrPivotGrid1_FieldValueDisplayText(ByVal sender As Object, ByVal e As PivotFieldDisplayTextEventArgs)
        If e.ValueType = PivotGridValueType.GrandTotal Then
            e.DisplayText = "المجموع"
        End If
        If e.ValueType = PivotGridValueType.Total Then
            e.DisplayText = "المجموع"
        End If
    End Sub

    Private Sub TimesEmployeeForSchools_parametersrequestbeforeshow(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        Dim report As XtraReport = DirectCast(sender, TimesEmployeeForSchools)
        ' Defaults come from the local clock; for example, in the third month of a year, Month is
        ' pre-filled with 3.
        Dim y As Integer = Date.Now.Year
        Dim m As Integer = Date.Now.Month

        report.Parameters("Year").Value = y
        report.Parameters("Month").Value = m

    End Sub

    Private Sub TimesEmployeeForSchools_ParametersRequestSubmit(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report As XtraReport = DirectCast(sender, TimesEmployeeForSchools)

        ' Retrieve parameter values set by the user.
        Dim y As Integer = CInt(report.Parameters("Year").Value)
        Dim m As Integer = CInt(report.Parameters("Month").Value)
        ' The current user's branch takes precedence. Only when it converts to an empty string is
        ' the Branch parameter used.
        Dim b As String = GetCurrentUserBranch.getBranch.ToString
        If b = "" Then
            b = report.Parameters("Branch").Value.ToString
        End If
        Dim emp = report.Parameters("Employee").Value.ToString
        Dim dep = report.Parameters("subDepartment").Value.ToString

        ' Fills the SP_SchoolsReport table, passing year, month, branch, employee and
        ' sub-department in that order.
        DataAdapter.Fill(TimesEmployee1.SP_SchoolsReport, y, m, b, emp, dep)

    End Sub


End Class
