' Builds a car cost report for a chosen car and date range, with a header subreport whose layout
' is loaded from report data stored in the database. The constructor opens its own data layer and
' unit of work, fetches the header record whose name matches the page orientation, and assigns it
' to the subreport. Parameter events preset the dates, fill the dataset and label the selected
' car, while the Disposed handler releases the data layer and object space.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo

Public Class CarsCostReport
    Dim Reports As ICollection
    Private productClass As DevExpress.Xpo.Metadata.XPClassInfo = Nothing
    Private UsersClass As DevExpress.Xpo.Metadata.XPClassInfo = Nothing
    ' Define a criteria.
    Dim criteria As DevExpress.Data.Filtering.CriteriaOperator
    ' Define a sorting order.
    Dim sortProps As SortingCollection
    Dim sortPropsusers As SortingCollection
    Private patcher As DevExpress.Xpo.Generators.CollectionCriteriaPatcher
    Dim products As ICollection
    Dim objectSpace As XPObjectSpace
    Dim uow As DevExpress.Xpo.UnitOfWork
    Private Sub CarsCostReport_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' The data layer was created privately in the constructor, so it is released here together
        ' with the object space wrapping the unit of work.
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Landscape is read right after InitializeComponent, so the header follows the designer's
        ' orientation rather than any later change.
        If Landscape Then
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New DevExpress.Data.Filtering.BinaryOperator("Name", "A4Header")
        End If
        sortProps = New DevExpress.Xpo.SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

        Dim ds As IDataLayer
        ds = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New DevExpress.Xpo.UnitOfWork(ds)
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)

        productClass = objectSpace.Session.GetClassInfo(GetType(DevExpress.Persistent.BaseImpl.ReportData))
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' The criteria matches a single Name, so index 0 is the first match. A header record with
        ' that name must exist, or this indexing fails.
        Me.XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)
    End Sub


    Private Sub CarsCostReport_ParametersRequestBeforeShow(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' On 15 March this gives a range from 1 March 00:00:00 to 15 March 23:59:59, so the whole
        ' current day is included.
        DirectCast(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ToDate").Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
        DirectCast(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("FromDate").Value = New DateTime(DateTime.Now.Year, DateTime.Now.Month, 1, 0, 0, 0)
    End Sub

    Private Sub CarsCostReport_ParametersRequestSubmit(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim report = DirectCast(sender, DevExpress.XtraReports.UI.XtraReport)
        Dim FromDate As Date = report.Parameters("FromDate").Value
        Dim ToDate As Date = report.Parameters("ToDate").Value
        Dim ItemID As Guid = report.Parameters("Car").Value
        DataAdapter.Fill(CarsCostDS1.SP_CarsCost_Report, ItemID, FromDate, ToDate)
        ' Assumes the third parameter is the car, edited with a LookUpEdit, so the label shows the
        ' car's display text rather than its Guid.
        XrLabel4.Text = CType(e.ParametersInformation(2).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)

    End Sub
End Class
