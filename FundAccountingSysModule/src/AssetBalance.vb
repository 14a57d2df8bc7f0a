' Builds an asset balance report whose header is a stored layout shown in a subreport. The
' constructor opens its own data layer, unit of work and object space, reads the ReportData
' records named for the page orientation, and loads the first one into XrSubreport1. When the user
' submits the parameters, the submit handler fills SP_AssetsBalance_Report for the chosen date,
' fund and account ranges, writes the chosen range names into the header labels, and centres the
' subreport. Disposal releases the data layer and object space that the constructor created.
Option Explicit On

Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo.Generators
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.UI.XRSummaryFunc
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Utils
Partial Public Class AssetBalance
    Inherits Global.DevExpress.XtraReports.UI.XtraReport

    Dim Reports As ICollection
    Dim productClass As XPClassInfo
    Dim UsersClass As XPClassInfo
    Dim criteria As CriteriaOperator
    Dim sortProps As SortingCollection
    Dim sortPropsusers As SortingCollection
    Dim patcher As CollectionCriteriaPatcher
    Dim products As ICollection
    Dim objectSpace As XPObjectSpace
    Dim uow As UnitOfWork
    ''' <summary>
    ''' This relies on the constructor having run to the end, because uow and objectSpace are only
    ''' assigned there.
    ''' </summary>
    Private Sub AssetBalance_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub


    Private Sub AssetBalance_ParametersRequestBeforeShow(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow


    End Sub

    ''' <summary>
    ''' The label code expects ParametersInformation to list the parameters in the order they are
    ''' read here, so the editors at indexes 2 to 5 belong to FundFrom, FundTo, AccountFrom and
    ''' AccountTo.
    ''' </summary>
    Private Sub AssetBalance_ParametersRequestSubmit(sender As Object, e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestSubmit
        Dim Report As XtraReport = sender
        Dim FromDate As Date = Report.Parameters("FromDate").Value
        Dim ToDate As Date = Report.Parameters("ToDate").Value
        Dim FundFrom As Integer = Report.Parameters("FundFrom").Value
        Dim FundTo As Integer = Report.Parameters("FundTo").Value
        Dim AccountFrom As Integer = Report.Parameters("AccountFrom").Value
        Dim AccountTo As Integer = Report.Parameters("AccountTo").Value
        Dim ShowFunds As Integer = Report.Parameters("ShowFunds").Value
        Dim ShowAccounts As Integer = Report.Parameters("ShowAccounts").Value
        ' Only the two dates and the four range bounds reach the stored procedure, and the dataset
        ' is refilled each time the parameters are submitted.
        Me.DataAdapter.Fill(AssetBalanceDS1.SP_AssetsBalance_Report, FromDate, ToDate, FundFrom, FundTo, AccountFrom, AccountTo)


        ' A value of 0 means no fund was picked, so the label shows a dash. Otherwise the editor
        ' is cast to a LookUpEdit so that the label shows the lookup's display text instead of the
        ' numeric key.
        If FundFrom <> 0 Then
            XrLabel10.Text = CType(e.ParametersInformation(2).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        Else
            XrLabel10.Text = "  -  "

        End If
        If FundTo <> 0 Then
            XrLabel11.Text = CType(e.ParametersInformation(3).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(3).Parameter.Value)
        Else
            XrLabel11.Text = "  -  "

        End If
        If AccountFrom <> 0 Then
            XrLabel12.Text = CType(e.ParametersInformation(4).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(4).Parameter.Value)
        Else
            XrLabel12.Text = "  -  "

        End If
        If AccountTo <> 0 Then
            XrLabel13.Text = CType(e.ParametersInformation(5).Editor, DevExpress.XtraEditors.LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(5).Parameter.Value)
        Else
            XrLabel13.Text = "  -  "

        End If
        XrLabel8.Text = Me.Name
        Report.PrintingSystem.Document.AutoFitToPagesWidth = 1
        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)
        ' This centres the subreport horizontally. For example, a page width of 850 and a
        ' subreport page width of 650 give X = 425 - 325 = 100.
        XrSubreport1.LocationF = New System.Drawing.Point(Me.PageWidth / 2 - XrSubreport1.ReportSource.PageWidth / 2, 0)
    End Sub
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' InitializeComponent has already set Landscape, so the orientation decides which stored
        ' header record is loaded.
        If Me.Landscape = True Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))



        ' AutoCreateOption.None means the database schema is neither created nor changed; the
        ' tables must already exist.
        Dim dl As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New UnitOfWork(dl)
        Me.objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(Global.DevExpress.Persistent.BaseImpl.ReportData))

        ' The records are sorted by Name in ascending order, and a top count of 0 places no limit
        ' on the number returned.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)

        uow.Connect()
        ' At least one ReportData record must match the criteria, because the first item is
        ' indexed directly.
        XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)

    End Sub


End Class
