' Defines a DevExpress report of other sub-account balances up to a date, optionally filtered by
' sub-account and fund. The constructor opens its own XPO unit of work and object space and loads
' a stored header report into the subreport. Before the parameter dialog shows, defaults are set
' and the sub-account picker is filled. On submit, the parameters drive a stored-procedure fill,
' group header choice and caption labels. Disposal releases the data layer and object space
' created in the constructor.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.Generators
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraEditors

Partial Public Class OtherSubAccountBalanceReport
    Inherits DevExpress.XtraReports.UI.XtraReport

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
    ''' Releases the data layer and object space opened in the constructor, so that connection lives
    ''' exactly as long as the report.
    ''' </summary>
    Private Sub OtherSubAccountBalanceReport_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        uow.DataLayer.Dispose()
        objectSpace.Dispose()
    End Sub

    Private Sub OtherSubAccountBalanceReport_ParametersRequestBeforeShow(ByVal sender As Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles Me.ParametersRequestBeforeShow
        ' These defaults are reapplied each time the parameter dialog opens, overwriting earlier
        ' choices.
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ToDate").Value = Date.Now
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllAccounts").Value = True
        CType(sender, DevExpress.XtraReports.UI.XtraReport).Parameters("ShowAllFunds").Value = True

        Dim sacombo As CheckedComboBoxEdit = New CheckedComboBoxEdit()

        ' The second parameter's editor is replaced with a checked combo. Submit later reads its
        ' display text through this same editor, so both handlers rely on the parameter order.
        e.ParametersInformation(1).Editor = sacombo
        Me.OtherSubAccountParameterTableAdapter1.Fill(Me.OtherSubAccountDS2.OtherSubAccountParameter)


        For i As Integer = 0 To Me.OtherSubAccountDS2.OtherSubAccountParameter.Count - 1
            ' Each item's value is SerialNo and its caption is NativeName. Items start unchecked.
            sacombo.Properties.Items.Add(Me.OtherSubAccountDS2.OtherSubAccountParameter.Item(i).SerialNo, Me.OtherSubAccountDS2.OtherSubAccountParameter.Item(i).NativeName, CheckState.Unchecked, True)
        Next


    End Sub

    Private Sub OtherSubAccountBalanceReport_ParametersRequestSubmit(ByVal sender As System.Object, ByVal e As DevExpress.XtraReports.Parameters.ParametersRequestEventArgs) Handles MyBase.ParametersRequestSubmit

        Dim report As XtraReport = DirectCast(sender, XtraReport)

        Dim ds As DataSet_DBDetail = New DataSet_DBDetail()
        Dim DAC As FundAccountingSys.Module.OtherSubAccountDSTableAdapters.SP_OtherSubAccountBalance_ReportTableAdapter = New FundAccountingSys.Module.OtherSubAccountDSTableAdapters.SP_OtherSubAccountBalance_ReportTableAdapter()

        Dim OtherSubAccount As String
        Dim Fund As Integer
        Dim ToDate As DateTime
        Dim ShowAllAccounts As Boolean
        Dim ShowAllFunds As Boolean
        Dim ShowZeroBalance As Boolean
        Dim ShowLocalAmounts As Boolean
        Dim FundGroup As Boolean

        ToDate = report.Parameters("ToDate").Value
        OtherSubAccount = report.Parameters("OtherSubAccount").Value
        Fund = report.Parameters("Fund").Value

        ShowAllAccounts = report.Parameters("ShowAllAccounts").Value
        ShowAllFunds = report.Parameters("ShowAllFunds").Value

        ShowZeroBalance = report.Parameters("ShowZeroBalance").Value
        ShowLocalAmounts = report.Parameters("ShowLocalAmounts").Value
        FundGroup = report.Parameters("FundGroup").Value

        ' Exactly one of the two group headers is shown. FundGroup true uses GroupHeader2, and
        ' false uses GroupHeader1.
        If report.Parameters("FundGroup").Value = True Then

            Me.GroupHeader2.Visible = True
            Me.GroupHeader1.Visible = False

        Else

            Me.GroupHeader2.Visible = False
            Me.GroupHeader1.Visible = True

        End If

        ' Arguments are passed by position and must match the order of the adapter's Fill
        ' signature.
        Me.DataAdapter.Fill(OtherSubAccountDS2.SP_OtherSubAccountBalance_Report, ToDate, OtherSubAccount, Fund, ShowAllAccounts, ShowAllFunds, ShowZeroBalance, ShowLocalAmounts)

        Me.XrLabel5.Text = Format(report.Parameters("ToDate").Value, "dd/MM/yyyy")


        ' When all accounts are chosen, a fixed caption replaces the selected value and its combo
        ' display text.
        If report.Parameters("ShowAllAccounts").Value = True Then
            Me.XrLabel6.Text = "كافة الحسابات الفرعية"
        Else
            Me.XrLabel6.Text = report.Parameters("OtherSubAccount").Value.ToString + " - " + CType(e.ParametersInformation(1).Editor, CheckedComboBoxEdit).Properties.GetDisplayText(e.ParametersInformation(1).Parameter.Value)
        End If

        If report.Parameters("ShowAllFunds").Value = True Then
            Me.XrLabel7.Text = "كافة  الموازنات"
        Else
            ' The fund caption combines the raw parameter value with the display text of the third
            ' parameter's lookup editor.
            Me.XrLabel7.Text = report.Parameters("Fund").Value.ToString + " - " + CType(e.ParametersInformation(2).Editor, LookUpEdit).Properties.GetDisplayText(e.ParametersInformation(2).Parameter.Value)
        End If


        ' This uses the report's own Name property.
        Me.XrLabel8.Text = Name

        DirectCast(sender, XtraReport).PrintingSystem.Document.AutoFitToPagesWidth = 1 'ensures that report adjusts to page width

        ' Centers the header subreport horizontally. For example, a page width of 850 and a header
        ' width of 650 give x = 425 - 325 = 100.
        Me.XrSubreport1.LocationF = New System.Drawing.Point(Me.PageWidth / 2 - Me.XrSubreport1.ReportSource.PageWidth / 2, 0)

        Me.Margins = New System.Drawing.Printing.Margins(50, 50, 50, 50)


    End Sub

    Sub New()
        InitializeComponent()



        ' Landscape is read after InitializeComponent, so the designer's orientation decides which
        ' header record is fetched.
        If Landscape Then
            criteria = New BinaryOperator("Name", "LandscapeHeader")
        Else
            criteria = New BinaryOperator("Name", "Header")
        End If
        sortProps = New SortingCollection(Nothing)
        sortProps.Add(New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))
        ' AutoCreateOption.None uses the existing schema without creating or altering tables.
        Dim dl As IDataLayer = XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, XpoTypesInfoHelper.GetXpoTypeInfoSource().XPDictionary, AutoCreateOption.None)
        uow = New UnitOfWork(dl)


        objectSpace = New XPObjectSpace(uow, XafTypesInfo.Instance)

        patcher = New CollectionCriteriaPatcher(False, objectSpace.Session.TypesManager)
        productClass = objectSpace.Session.GetClassInfo(GetType(ReportData))
        ' The query returns ReportData rows with the matching Name, sorted by Name ascending.
        Reports = objectSpace.Session.GetObjects(productClass, criteria, sortProps, 0, patcher, True)
        uow.Connect()
        ' At least one matching ReportData row must exist. The first one is loaded as the header
        ' layout.
        XrSubreport1.ReportSource = CType(Reports(0), ReportData).LoadReport(objectSpace)

    End Sub

End Class
