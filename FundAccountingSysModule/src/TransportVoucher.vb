' Builds a transport voucher report that reads its header layout from the database and fills pivot
' grids from a typed dataset. The constructor opens a separate XPO data layer, loads the first
' ReportData record whose Name matches the page orientation, and uses it as the header subreport.
' Before the parameter dialog shows, defaults are set to the current month. On submit, one of
' three pivot grids is chosen, its amount and quantity fields are toggled, caption labels are set,
' and the dataset is refilled. The Disposed handler releases the object space, the unit of work
' and the data layer that the constructor created.
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo.Generators
Imports System.ComponentModel
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraReports.UI
Public Class TransportVoucher
    Private Reports As ICollection
    Private productClass As XPClassInfo
    Private UsersClass As XPClassInfo
    Private criteria As CriteriaOperator
    Private sortProps As SortingCollection
    Private sortPropsusers As SortingCollection
    Private patcher As CollectionCriteriaPatcher
    Dim products As ICollection
    Private objectSpace As XPObjectSpace
    Dim uow As UnitOfWork
    Private FundgroupField As New DevExpress.XtraReports.UI.GroupField("fundName")
    Sub New()
        InitializeComponent()
        ' Landscape is read right after InitializeComponent, so the orientation set in the
        ' designer decides whether the "LandscapeHeader" or the "Header" record is fetched.
        If Landscape = True Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        sortProps = New SortingCollection()
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ' AutoCreateOption.None keeps this data layer from creating or changing the schema; the
        ' Disposed handler owns its release.
        Dim dl As IDataLayer = DevExpress.Xpo.XpoDefault.GetDataLayer(FundAccountingSys.Module.UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, AutoCreateOption.None)
        uow = New UnitOfWork(dl)
        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)

        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))
        ' A top count of 0 sets no row limit, and sorting by Name makes Reports(0) the first match
        ' by name.
        Reports = objectSpace.Session.GetObjects(productClass, _
            criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' At least one matching ReportData row must exist for this index to succeed; its stored
        ' layout is loaded through the same object space.
        Me.XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)
    End Sub

    Private Sub ReleaseDataObjects_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim dl As IDataLayer = Nothing
        ' The data layer is taken from the unit of work before that object is disposed, and the
        ' order is object space, then unit of work, then data layer.
        If uow IsNot Nothing Then dl = uow.DataLayer
        If objectSpace IsNot Nothing Then objectSpace.Dispose()
        If uow IsNot Nothing Then uow.Dispose()
        Dim dlDisposable As IDisposable = TryCast(dl, IDisposable)
        If dlDisposable IsNot Nothing Then dlDisposable.Dispose()
    End Sub

    Private Sub TransportVoucher_ParametersRequestBeforeShow(ByVal sender As System.Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        Dim rpt As DevExpress.XtraReports.UI.XtraReport = CType(sender, FundAccountingSys.Module.TransportVoucher)
        ' The default range is the whole current month, for example 1 to 28 February in a non-leap
        ' year, because DaysInMonth gives the last day.
        Dim FromDate As Date = New Date(Date.Now.Year, Date.Now.Month, 1)
        Dim ToDate As Date = New Date(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        rpt.Parameters("FromDate").Value = FromDate
        rpt.Parameters("ToDate").Value = ToDate
        ' ReportType 1 makes the submit handler show the municipality pivot, and Quantity True
        ' shows its quantity field by default.
        rpt.Parameters("ReportType").Value = 1
        rpt.Parameters("Quantity").Value = True
    End Sub

    Private Sub TransportVoucher_ParametersRequestSubmit(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim rpt As DevExpress.XtraReports.UI.XtraReport = CType(sender, FundAccountingSys.Module.TransportVoucher)
        XrLabel8.Text = Me.Name
        ' Parameter values are converted implicitly; for Munic, CostCenter and LandFill, 0 means
        ' no filter, as the caption branches below show.
        Dim FromDate As Date = rpt.Parameters("FromDate").Value
        Dim ToDate As Date = rpt.Parameters("ToDate").Value
        Dim Munic As Integer = rpt.Parameters("Munic").Value
        Dim CostCenter As Integer = rpt.Parameters("CostCenter").Value
        Dim LandFill As Integer = rpt.Parameters("LandFill").Value
        Dim ReportType As Integer = rpt.Parameters("ReportType").Value
        Dim Amount As Boolean = rpt.Parameters("Amount").Value
        Dim Quantity As Boolean = rpt.Parameters("Quantity").Value
        ' Each case shows one pivot at 0,0 and hides the other two, so the visible grid starts at
        ' the top; a ReportType other than 1 to 3 leaves the pivots and caption as they were.
        Select Case ReportType
            Case 1
                MunicPivot.Visible = True
                MunicPivot.LocationF = New System.Drawing.PointF(0, 0)
                CarPivot.Visible = False
                LandFilllPivot.Visible = False
                XrLabel7.Text = "تقرير بلدية"
                ' Amount and Quantity toggle the chosen pivot's fields independently, so setting
                ' both to False hides both data fields.
                If Amount = True Then
                    fieldAmount1.Visible = True
                Else
                    fieldAmount1.Visible = False
                End If
                If Quantity = True Then
                    fieldQuantity1.Visible = True
                Else
                    fieldQuantity1.Visible = False
                End If
            Case 2
                CarPivot.Visible = True
                CarPivot.LocationF = New System.Drawing.PointF(0, 0)
                MunicPivot.Visible = False
                LandFilllPivot.Visible = False
                XrLabel7.Text = "تقرير سيارة"
                If Amount = True Then
                    XrPivotGridField6.Visible = True
                Else
                    XrPivotGridField6.Visible = False
                End If
                If Quantity = True Then
                    XrPivotGridField2.Visible = True
                Else
                    XrPivotGridField2.Visible = False
                End If
            Case 3
                LandFilllPivot.Visible = True
                LandFilllPivot.LocationF = New System.Drawing.PointF(0, 0)
                CarPivot.Visible = False
                MunicPivot.Visible = False
                XrLabel7.Text = "تقرير مكب"
                If Amount = True Then
                    XrPivotGridField16.Visible = True
                Else
                    XrPivotGridField16.Visible = False
                End If
                If Quantity = True Then
                    XrPivotGridField12.Visible = True
                Else
                    XrPivotGridField12.Visible = False
                End If
        End Select
        If Munic = 0 Then
            XrLabel12.Text = "جميع البلديات"
        Else
            ' ParametersInformation positions 2, 3 and 4 are read as the Munic, CostCenter and
            ' LandFill editors, and each must be a LookUpEdit for this cast to work.
            XrLabel12.Text = CType(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If
        If CostCenter = 0 Then
            XrLabel13.Text = "جميع السيارات"
        Else
            XrLabel13.Text = CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        End If
        If LandFill = 0 Then
            XrLabel14.Text = "جميع المكبات"
        Else
            XrLabel14.Text = CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        End If
        ' Clearing first stops rows from an earlier submit mixing with the new ones; a filter
        ' value of 0 goes to the adapter unchanged.
        TrasnportVoucherDataSet2.TransportVoucherDReport.Clear()
        TrasnportVoucherDataSet2.Clear()
        DataAdapter.Fill(TrasnportVoucherDataSet2.TransportVoucherDReport, FromDate, ToDate, Munic, CostCenter, LandFill)
    End Sub

End Class
