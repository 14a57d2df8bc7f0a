' Builds a landfill transport report: before the parameter panel shows, it defaults the date range
' to the current month and fills the landfill checklist from a table adapter. On submit, it fills
' the voucher dataset with the chosen filters and writes the filter captions into header labels.
' The constructor loads a header subreport from a stored ReportData record through its own XPO
' data layer and object space, and the Disposed handler releases both.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Drawing
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Generators
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo.Metadata
Imports DevExpress.ExpressApp.Xpo
Partial Public Class LandsFillReport
   Inherits DevExpress.XtraReports.UI.XtraReport
   Private Reports As ICollection, productClass As XPClassInfo, UsersClass As XPClassInfo, criteria As CriteriaOperator, sortProps As SortingCollection, sortPropsusers As SortingCollection
   Private patcher As CollectionCriteriaPatcher
   Private products As ICollection
   ''' <summary>
   ''' Created in the constructor over uow; the Disposed handler disposes uow's data layer first,
   ''' then this object space.
   ''' </summary>
   Private objectSpace As XPObjectSpace
    Dim uow As UnitOfWork
    Private Sub LandsFillReport_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
    Private Sub LandsFillReport_ParametersRequestBeforeShow(sender As Object, e As ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' DaysInMonth picks the last day, so in a leap-year February the range runs from the 1st
        ' to the 29th.
        Dim firstDayOfMonth As Date = New Date(DateTime.Now.Year, DateTime.Now.Month, 1)
        Dim lastDayOfMonth As Date = New Date(DateTime.Now.Year, DateTime.Now.Month, System.DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

        CType(sender, XtraReport).Parameters("FromDate").Value = firstDayOfMonth
        CType(sender, XtraReport).Parameters("ToDate").Value = lastDayOfMonth
        ' The checklist replaces the editor of the fourth parameter (index 3), which the submit
        ' handler casts back to CheckedComboBoxEdit, so the parameter order must stay fixed.
        Dim Check As New DevExpress.XtraEditors.CheckedComboBoxEdit

        e.ParametersInformation(3).Editor = Check

        ' Filled before the loop so the checklist reflects the current table contents.
        Me.LandFillParameterTableAdapter1.Fill(Me.LandFillDS1.LandFillParameter)

        For i As Integer = 0 To Me.LandFillDS1.LandFillParameter.Count - 1
            ' Each item stores SerialNo as its value and NativeName as its text, starts unchecked
            ' and is enabled.
            Check.Properties.Items.Add(Me.LandFillDS1.LandFillParameter.Item(i).SerialNo, Me.LandFillDS1.LandFillParameter.Item(i).NativeName, CheckState.Unchecked, True)
        Next

    End Sub
    Private Sub XrPivotGrid1_BeforePrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles XrPivotGrid1.BeforePrint

    End Sub

    Private Sub LandsFillReport_ParametersRequestSubmit(sender As Object, e As ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit


        Dim report As XtraReport = CType(sender, XtraReport)
        Dim FromDate As Date = report.Parameters.Item("FromDate").Value
        Dim ToDate As Date = report.Parameters.Item("ToDate").Value
        ' A Car or Municipality of 0 and an empty LandFill string mean no filter, and they select
        ' the "all" captions below.
        Dim Car As Integer = report.Parameters.Item("Car").Value
        Dim LandFill As String = report.Parameters.Item("LandFill").Value
        Dim Municipality As Integer = report.Parameters.Item("Municipality").Value
        ' The five filter values are passed positionally, so their order must match the adapter's
        ' Fill signature.
        Me.DataAdapter.Fill(Me.LandFillDS1.SP_TransportVoucher_CarStatement_Report, FromDate, ToDate, Car, LandFill, Municipality)
        Me.DateLabel.Text = ToDate.ToString("yyyy-MM-dd") & "  -  " & FromDate.ToString("yyyy-MM-dd")
        If Car = 0 Then
            Me.CarLabel.Text = "جميع السيارات"
        Else
            ' The lookup editor turns the stored key into its display text, so the label shows a
            ' name rather than an id.
            Me.CarLabel.Text = CType(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If
        If LandFill = "" Then
            Me.LandFillLabel.Text = "جميع المكبات"
        Else
            Me.LandFillLabel.Text = CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.CheckedComboBoxEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        End If
        If Municipality = 0 Then
            Me.MunicipalityLabel.Text = "جميع البلديات"
        Else
            Me.MunicipalityLabel.Text = CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        End If
        XrLabel8.Text = Me.Name
        report.PrintingSystem.Document.AutoFitToPagesWidth = 1
        ' Centers the subreport: a PageWidth of 850 and a width of 300 give x = 275.
        XrSubreport1.LocationF = CType(New Point((PageWidth / 2) - (XrSubreport1.Width / 2), 0), PointF)
    End Sub

    Private Sub XrSubreport1_BeforePrint1(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles XrSubreport1.BeforePrint

    End Sub

    Public Sub New()
        InitializeComponent()

        ' Landscape is read after InitializeComponent, so the designer setting chooses which
        ' header record to load.
        If Landscape = True Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If

        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

        ' AutoCreateOption.None means the schema must already exist in the database.
        Dim dal2 As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        Me.uow = New UnitOfWork(dal2)

        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)

        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))

        ' Matches are sorted by Name, and Reports(0) below takes the first one, so if no record
        ' matches, that index fails.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)
    End Sub

    
End Class
