Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports.UI

''' <summary>
''' The report behind the HR alert (MyAlertControl): employees whose promotion is stopped, by
''' degrees or by years, with the date it was stopped. It reads them through its own unit of work
''' over the updater's connection, as TimesEmployeeForSchools does, since it is opened outside any
''' view.
''' </summary>
Partial Public Class NotPromotiedEmp
    Inherits DevExpress.XtraReports.UI.XtraReport

    Private uow As DevExpress.Xpo.UnitOfWork
    Private dataLayer As DevExpress.Xpo.IDataLayer

    Private Sub NotPromotiedEmp_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        dataLayer.Dispose()
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Dim dl As DevExpress.Xpo.IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        dataLayer = dl
        uow = New DevExpress.Xpo.UnitOfWork(dl)
        Dim employees As New DevExpress.Xpo.XPCollection(Of HrEmployee)(uow, CriteriaOperator.Parse("StopPromotion <> ?", HrEmployee.StopPromotionList.NotStopped))
        employees.Sorting.Add(New DevExpress.Xpo.SortProperty("SerialNo", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Me.DataSource = employees
    End Sub

End Class
