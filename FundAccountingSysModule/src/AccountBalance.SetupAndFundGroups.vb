' Builds an account-balance report with a stored header layout and a body that repeats per fund.
' The constructor opens its own XPO data layer, unit of work and object space from the updater
' connection string, loads the header layout by name and attaches it to the subreport. As each
' fund group header prints, the fund's serial number is looked up from the Oid text, the
' stored-procedure table is refilled for that one fund, and the shared data set is rebound to four
' pivot grids. The Disposed handler releases the data layer and object space.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Filtering
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo

Partial Public Class AccountBalance
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Group field keyed on the fund name column, so each fund forms its own group band.
    ''' </summary>
    Dim FundgroupField As New DevExpress.XtraReports.UI.GroupField("fundName")
    ''' <summary>
    ''' The adapter and data set are created once and reused by every group, and each fill replaces
    ''' what the pivot grids show.
    ''' </summary>
    Dim FundGroupAdapter As FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter = New FundAccountingSys.[Module].AccountBalanceDSTableAdapters.SP_AccountBalance_ReportTableAdapter()
    Dim FundGroupDataSet As FundAccountingSys.[Module].AccountBalanceDS = New AccountBalanceDS()
    Public Sub New()
        InitializeComponent()
        ' Landscape is read after InitializeComponent, so the orientation set in the designer
        ' decides which stored header layout is chosen.
        If Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If

        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

        Dim dataLayer As IDataLayer

        ' With AutoCreateOption.None the schema is never created or altered, so the tables must
        ' already exist.
        dataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, DevExpress.ExpressApp.Xpo.XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, DevExpress.Xpo.DB.AutoCreateOption.None)
        uow = New UnitOfWork(dataLayer)

        objectSpace = New DevExpress.ExpressApp.Xpo.XPObjectSpace(uow, XafTypesInfo.Instance)
        patcher = New DevExpress.Xpo.Generators.CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)

        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))


        ' Loads the ReportData records matching the header name, and only the first one becomes
        ' the subreport layout.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)
    End Sub
    ''' <summary>
    ''' Releases the private data layer opened in the constructor, together with the object space
    ''' built on it.
    ''' </summary>
    Private Sub AccountBalance_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub
    Private Sub GroupHeader1_AfterPrint(sender As Object, e As System.EventArgs) Handles GroupHeader1.AfterPrint

        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = objectSpace
        Dim session As DevExpress.Xpo.Session = os.Session

        ' An empty fund Oid leaves the pivot grids on their previous data and only shows a message
        ' box.
        If Not FundOid.Text = "" Then

            ' The Oid text is passed as a criteria parameter, and the fund's serial number is
            ' stored in fundNo.
            fundNo = CType(os.FindObject(Of tblFund)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Oid = ?", FundOid.Text)), tblFund).SerialNo
            Dim toDateValue As Date = CType(Me.Parameters!ToDate.Value, Date)
            Dim accNo As Integer = CType(Me.Parameters!Account.Value, Integer)
            Dim atFrom As Integer = CType(Me.Parameters!AccountTypeFrom.Value, Integer)
            Dim atTo As Integer = CType(Me.Parameters!AccountTypeTo.Value, Integer)
            Dim acFrom As Integer = CType(Me.Parameters!AccountClassificationFrom.Value, Integer)
            Dim acTo As Integer = CType(Me.Parameters!AccountClassificationTo.Value, Integer)
            Dim agFrom As Integer = CType(Me.Parameters!AccountGroupFrom.Value, Integer)
            Dim agTo As Integer = CType(Me.Parameters!AccountGroupTo.Value, Integer)
            Dim fundFromNo As Integer = CType(Me.Parameters!FundFrom.Value, Integer)
            Dim fundToNo As Integer = CType(Me.Parameters!FundTo.Value, Integer)
            Dim actFrom As Integer = CType(Me.Parameters!ActivityFrom.Value, Integer)
            Dim actTo As Integer = CType(Me.Parameters!ActivityTo.Value, Integer)
            Dim ccFrom As Integer = CType(Me.Parameters!CostCenterFrom.Value, Integer)
            Dim ccTo As Integer = CType(Me.Parameters!CostCenterTo.Value, Integer)
            Dim prFrom As Integer = CType(Me.Parameters!ProjectFrom.Value, Integer)
            Dim prTo As Integer = CType(Me.Parameters!ProjectTo.Value, Integer)
            Dim secFrom As Integer = CType(Me.Parameters!SectorFrom.Value, Integer)
            Dim secTo As Integer = CType(Me.Parameters!SectorTo.Value, Integer)
            Dim fsFrom As Integer = CType(Me.Parameters!FundSourceFrom.Value, Integer)
            Dim fsTo As Integer = CType(Me.Parameters!FundSourceTo.Value, Integer)
            Dim showAll As Boolean = CType(Me.Parameters!ShowAllAccounts.Value, Boolean)
            Dim showZero As Boolean = CType(Me.Parameters!ShowZeroBalance.Value, Boolean)
            Dim showlocal As Boolean = CType(Me.Parameters!ShowLocalAmounts.Value, Boolean)
            ' Passing fundNo as both fund bounds limits the stored procedure to the current
            ' group's fund, so each group shows only its own balances.
            FundGroupAdapter.Fill(FundGroupDataSet.SP_AccountBalance_Report, toDateValue, accNo, atFrom, atTo, acFrom, acTo, agFrom, agTo, fundNo, fundNo, actFrom, actTo, ccFrom, ccTo, prFrom, prTo, secFrom, secTo, fsFrom, fsTo, showAll, showZero, showlocal)

            ' All four grids share one data set, so they show the same rows.
            Me.XrPivotGrid2.DataSource = FundGroupDataSet
            Me.XrPivotGrid3.DataSource = FundGroupDataSet
            Me.XrPivotGrid4.DataSource = FundGroupDataSet
            Me.XrPivotGrid5.DataSource = FundGroupDataSet
        Else
            MsgBox("يرجى مراجعة مسؤول النظام ")
        End If

    End Sub
End Class
