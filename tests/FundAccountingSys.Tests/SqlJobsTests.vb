' Check jobs whose results come from the parts' SQL objects: the end-of-service gratuity's last
' salary after a salary run is cancelled and redone, and a cash box balance report opened from the
' main window. The report test writes its rows through a plain XPO data layer on the updater
' connection and posts them with the PostGLDocs procedure. It then drives the shared
' MainWindowFixture's navigation, action and parameter form and reads the preview.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.Native
Imports HR
Imports Xunit

''' <summary>The jobs that give their result through the parts' SQL objects.</summary>
Public Class SqlJobsTests
    <Fact>
    Public Sub EndOfServiceTakesTheLastSalaryFromTheRunThatReplacedACancelledOne()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim cancelled As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' CancelCalculatedSalary is run on the first run, so the second EmployeeSalaryH saved
        ' below is the run that replaces it.
        HrCatalog.Run(hr.Show(New ApprovedCalSalary(), hr.Db.NewObjectSpace(), cancelled), "CancelCalculatedSalary")
        Dim again As New EmployeeSalaryH(hr.Db.NewSession())
        again.Session.CommitTransaction()

        Dim check As UnitOfWork = hr.Db.NewSession()
        Dim gratuity As New EndOfServiceGratuity(check) With {.HrEmployee = check.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid)}
        ' 2000 is expected from the replacing run, not from the cancelled one.
        Assert.Equal(2000.0, gratuity.LastSalary)
    End Sub
End Class

''' <summary>The cash box balance, shown from the main window's Reports list with the dates it offers.</summary>
Public Class SqlJobsReportTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub TheCashBoxBalanceWithItsDefaultDateShowsTodaysPostings()
        ' A separate UnitOfWork on its own data layer; AutoCreateOption.None leaves the schema as
        ' it is.
        Dim uow As New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        Dim box As New tblCashBox(uow) With {.SerialNo = 81, .NativeName = "Front till"}
        Dim fund As New tblFund(uow) With {.NativeName = "Till fund"}
        ' an account takes the next serial number when it is saved: one at a time
        Dim cash As New tblAccount(uow) With {.NativeName = "Till cash"}
        uow.CommitChanges()
        Dim revenue As New tblAccount(uow) With {.NativeName = "Till revenue"}
        uow.CommitChanges()
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Today's takings"}
        ' One debit line goes to the cash account and carries the cash box as its reference, and
        ' one credit line goes to revenue. Both are 380 in the default currency at rate 1, so the
        ' voucher balances.
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .CurrencyRate = 1, .transactionType = side}
            l.tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, cash, revenue)
            If side = tblJournalVoucherD.TransType.Debit Then l.tblAccountRef = box
            l.Amount = 380
        Next
        ' its two stages, as ctrDocStatus posts it: the ledger rows are dated at the end of today
        For i As Integer = 1 To 2
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(jv.Oid), New OperandValue("Journal"))
            ' Reload picks up what the procedure wrote, so the second commit and call run on the
            ' voucher's current state.
            uow.Reload(jv)
        Next

        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As DevExpress.ExpressApp.SystemModule.ShowNavigationItemController = main.GetController(Of DevExpress.ExpressApp.SystemModule.ShowNavigationItemController)()
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "Reports").Items.Single(Function(i) i.Id = "ReportDataV2_ListView"))
        Dim lv As ListView = CType(main.View, ListView)
        lv.SetSelection(New ArrayList From {lv.ObjectSpace.FindObject(GetType(DevExpress.Persistent.BaseImpl.ReportDataV2), CriteriaOperator.Parse("DisplayName = ?", "أرصدة الصناديق"))})
        Dim action As SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ShowReportV2"), SimpleAction)
        main.Execute(action, AddressOf action.DoExecute)
        ' the parameter window submitted as it opens: the end date is now, all cash boxes
        CType(ParametersForm.Current.Controls.Find("OkButton", True).Single(), System.Windows.Forms.Button).PerformClick()
        PreviewWindow.CloseAll()
        ' Holds only if today's ledger rows fall within the default end date, so a line names the
        ' cash box with its 380 posting.
        Assert.Contains(PreviewWindow.LastLines, Function(l) l.Contains("Front till") AndAlso l.Contains("380"))
    End Sub
End Class
