' End-to-end tests that drive the running application's windows through fixtures. Each test saves
' the rows a report needs and opens the report the way a user does: Show Report on a Reports list
' entry, a stored report of a navigation item, a menu choice, or an action on a view. It answers
' the report's parameter window or parameters object, closes the preview and asserts on
' PreviewWindow.LastLines, the preview's text as lines tagged by band name. ReportTests,
' StoredReportTests and HrReportMenusTests write through a UnitOfWork on
' UpdaterConnectionString.ConnectionStr, the database the application reads; BillingReportTests
' work through an object space of the application. Helpers reuse rows found by name or serial
' number, and PostJournal and Post take vouchers through the PostGLDocs procedure.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraReports.Native
Imports Xunit

''' <summary>
''' The reports, opened from where the running program offers them (the Reports list's Show Report,
''' the parts' report actions), asked their parameters as the user answers them, and previewed.
''' </summary>
Public Class ReportTests
    Implements IClassFixture(Of MainWindowFixture)
    ''' <summary>
    ''' fixture supplies the running application and its main window, shared by every test of the
    ''' class.
    ''' </summary>
    Private ReadOnly fixture As MainWindowFixture
    ''' <summary>
    ''' uow writes test rows to the application's database. AutoCreateOption.None makes XPO use the
    ''' existing schema without creating tables.
    ''' </summary>
    Private ReadOnly uow As UnitOfWork
    ''' <summary>
    ''' currency and fund are looked up, or made, in the constructor, which xUnit runs again for
    ''' each test.
    ''' </summary>
    Private ReadOnly currency As tblCurrency
    Private ReadOnly fund As tblFund

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        currency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        ' If returns the found fund or a new one numbered 1; the commit on the next line saves it
        ' only in the second case.
        fund = If(uow.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1")), New tblFund(uow) With {.SerialNo = 1, .NativeName = "Fund"})
        uow.CommitChanges()
    End Sub

    Private Function Account(ByVal no As Integer) As tblAccount
        ' an account takes the next serial number when it is saved (one at a time, as the user saves them): found by its name
        Dim found As tblAccount = uow.FindObject(Of tblAccount)(CriteriaOperator.Parse("NativeName = ?", "Account " & no))
        ' A found account is reused, so Account(1101) gives the same row to every test that asks
        ' for it.
        If found IsNot Nothing Then Return found
        found = New tblAccount(uow) With {.NativeName = "Account " & no}
        uow.CommitChanges()
        Return found
    End Function

    ''' <summary>A journal voucher of two lines (debit, credit), posted as ctrDocStatus posts it (its two stages).</summary>
    Private Function PostJournal(ByVal amount As Double, ByVal debit As tblAccount, ByVal debitRef As BasicDefinitionObject, ByVal credit As tblAccount, ByVal creditRef As BasicDefinitionObject) As tblJournalVoucherH
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Report test"}
        ' Each line gets the fund, the default currency, rate 1 and its side in the initializer,
        ' then its account, reference and amount. Amount is set last, once the line knows its side
        ' and account.
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side}
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, debit, credit)
            l.tblAccountRef = If(side = tblJournalVoucherD.TransType.Debit, debitRef, creditRef)
            l.Amount = amount
        Next
        ' Two rounds, one per stage. Each commits pending changes, runs PostGLDocs with the
        ' voucher's Oid and the kind "Journal", and reloads the voucher, so the next round and the
        ' caller see what the procedure wrote.
        For i As Integer = 1 To 2
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(jv.Oid), New OperandValue("Journal"))
            uow.Reload(jv)
        Next
        Return jv
    End Function

    ''' <summary>A voucher taken through its workflow stages (PostGLDocs, as ctrDocStatus calls it) until it is numbered and posted.</summary>
    Private Sub Post(ByVal voucher As BaseObject, ByVal kind As String)
        ' Up to six rounds of commit, PostGLDocs and reload. It stops as soon as SerialNo is
        ' positive, since drafts carry negative numbers; after six rounds it returns without
        ' failing.
        For i As Integer = 1 To 6
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(voucher.Oid), New OperandValue(kind))
            uow.Reload(voucher)
            ' GetMemberValue reads SerialNo by name, because BaseObject has no such property; the
            ' voucher's type must have a SerialNo member.
            If CLng(voucher.GetMemberValue("SerialNo")) > 0 Then Exit Sub
        Next
    End Sub

    ''' <summary>The Reports list of the main window (the predefined reports and the stored V2 reports).</summary>
    Private Function ReportsList() As ListView
        ' The main window is the fixture application's MainWindow, cast to WinWindow. ShowReport
        ' casts it again to run the action.
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As DevExpress.ExpressApp.SystemModule.ShowNavigationItemController = main.GetController(Of DevExpress.ExpressApp.SystemModule.ShowNavigationItemController)()
        ' Single throws if the Reports group or its ReportDataV2_ListView item is missing or
        ' appears twice.
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "Reports").Items.Single(Function(i) i.Id = "ReportDataV2_ListView"))
        Return CType(main.View, ListView)
    End Function

    ''' <summary>
    ''' Show Report on the report of that name in the Reports list; the parameter window is answered
    ''' as a user answers it (a choice by its text, a date, a tick, a typed value, by parameter name)
    ''' and the preview closed. Returns what the preview listed.
    ''' </summary>
    Private Function ShowReport(ByVal displayName As String, ByVal answers As Dictionary(Of String, Object)) As IList(Of String)
        Dim lv As ListView = ReportsList()
        ' The ReportDataV2 is looked up in the list view's own object space, so the selected
        ' object belongs to that view.
        Dim data As Object = lv.ObjectSpace.FindObject(GetType(ReportDataV2), CriteriaOperator.Parse("DisplayName = ?", displayName))
        Assert.NotNull(data)
        lv.SetSelection(New ArrayList From {data})
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        ' ShowReportV2 must be among the window's visible actions once the report is selected;
        ' Execute runs it as a click would.
        Dim action As SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ShowReportV2"), SimpleAction)
        Return Answering(answers, Sub() main.Execute(action, AddressOf action.DoExecute))
    End Function

    ''' <summary>Runs the step (which shows a report), answers the report's parameter window and returns what the preview listed.</summary>
    Private Shared Function Answering(ByVal answers As Dictionary(Of String, Object), ByVal [step] As Action) As IList(Of String)
        ' The step runs first, because the parameter window exists only after the report is shown;
        ' ParametersForm.Current then returns it.
        [step]()
        ' With answers Nothing, the report is taken to have no parameter window, and only the
        ' preview is closed.
        If answers IsNot Nothing Then
            Dim form As System.Windows.Forms.Form = ParametersForm.Current
            Assert.NotNull(form)
            For Each given In answers
                Dim editors = form.Controls.Find(given.Key, True)
                Assert.True(editors.Length = 1, "no editor " & given.Key & " in " & form.Text)
                Answer(editors(0), given.Value)
            Next
            ' Each key must name exactly one control on the form, found through nested containers.
            ' OK is clicked only after all answers are in.
            CType(form.Controls.Find("OkButton", True).Single(), System.Windows.Forms.Button).PerformClick()
        End If
        ' CloseAll closes the preview; LastLines then gives what it listed, which is returned to
        ' the test.
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    Private Shared Sub Answer(ByVal editor As System.Windows.Forms.Control, ByVal value As Object)
        ' Each editor is filled according to its control type. Any control not matched below gets
        ' the value as plain text.
        If TypeOf editor Is System.Windows.Forms.CheckedListBox Then
            ' a choice of several: the items of these texts ticked
            Dim list As System.Windows.Forms.CheckedListBox = CType(editor, System.Windows.Forms.CheckedListBox)
            For i As Integer = 0 To list.Items.Count - 1
                ' Every item is set, not only the named ones. For example, "A|B" ticks A and B and
                ' unticks every other item, including any ticked by default.
                list.SetItemChecked(i, CStr(value).Split("|"c).Contains(list.Items(i).ToString()))
            Next
        ElseIf TypeOf editor Is System.Windows.Forms.ComboBox Then
            Dim combo As System.Windows.Forms.ComboBox = CType(editor, System.Windows.Forms.ComboBox)
            Dim items = combo.Items.Cast(Of Object)().ToList()
            ' Texts are compared whole. A missing or repeated text fails the test, with all item
            ' texts joined by " / " in the message.
            Dim chosen = items.Where(Function(i) i.ToString() = CStr(value)).ToList()
            Assert.True(chosen.Count = 1, editor.Name & ": no single choice " & CStr(value) & " in " & String.Join(" / ", items))
            combo.SelectedItem = chosen(0)
        ElseIf TypeOf editor Is System.Windows.Forms.DateTimePicker Then
            CType(editor, System.Windows.Forms.DateTimePicker).Value = CDate(value)
        ElseIf TypeOf editor Is System.Windows.Forms.CheckBox Then
            CType(editor, System.Windows.Forms.CheckBox).Checked = CBool(value)
        Else
            editor.Text = CStr(value)
        End If
    End Sub

    <Fact>
    Public Sub TheCashBoxBalanceReportShowsACashBoxsPostedBalance()
        ' The establishment row is created only when the database has none yet; the header
        ' subreport check below expects its name.
        If uow.FindObject(Of EstablishmentInfo)(Nothing) Is Nothing Then uow.Save(New EstablishmentInfo(uow) With {.NativeName = "Municipality of Example", .City = "Example City"})
        Dim box As New tblCashBox(uow) With {.SerialNo = 71, .NativeName = "Main till"}
        ' 40 is debited to account 1101 with the box as reference, then 15 is credited to it: 40 −
        ' 15 = 25, the balance the report must show next to the box's name.
        PostJournal(40, Account(1101), box, Account(4101), Nothing)
        PostJournal(15, Account(5101), Nothing, Account(1101), box)
        uow.CommitChanges()
        ' ToDate is tomorrow, so today's postings fall inside the range.
        Dim lines As IList(Of String) = ShowReport("أرصدة الصناديق", New Dictionary(Of String, Object) From {
            {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"CashBoxAccount", "Main till"}})
        Assert.Contains(lines, Function(l) l.Contains("Main till") AndAlso l.Contains("25"))
        ' the header subreport shows the establishment
        Assert.Contains(lines, Function(l) l.Contains("NativeName: Municipality of Example"))
    End Sub

    ''' <summary>
    ''' Returns the first T in the test's session that matches the criteria, or calls make. A made
    ''' object is not committed here; the caller's next commit, for example inside PostJournal,
    ''' saves it.
    ''' </summary>
    Private Function Find(Of T)(ByVal criteria As String, ByVal make As Func(Of T)) As T
        Dim found As T = uow.FindObject(Of T)(CriteriaOperator.Parse(criteria))
        Return If(found IsNot Nothing, found, make())
    End Function

    <Fact>
    Public Sub TheBankBalanceReportShowsABankAccountsPostedBalance()
        ' Bank account 72 is reused when it exists, but a new current sub-account is assigned on
        ' every run.
        Dim bank As tblBankAccount = Find("SerialNo = 72", Function() New tblBankAccount(uow) With {.SerialNo = 72, .NativeName = "Current account"})
        bank.tblBankSubAccCurrent = New tblBankSubAccCurrent(uow) With {.NativeName = "Current account - current"}
        PostJournal(300, Account(1102), bank.tblBankSubAccCurrent, Account(4102), Nothing)
        ' The posting of 300 on account 1102, with the current sub-account as reference, must
        ' appear as one row of account, bank account name and balance.
        Dim lines = ShowReport("تقرير أرصدة البنوك بكافة العملات", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"BankAccount", "Current account"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1102 | Current account | 300.00"))
    End Sub

    <Fact>
    Public Sub TheBankBalanceOnPeriodReportShowsABankAccountsMovementsInThePeriod()
        ' Same as the previous test for bank account 73. Here the period report lists the bank
        ' account's name before the account.
        Dim bank As tblBankAccount = Find("SerialNo = 73", Function() New tblBankAccount(uow) With {.SerialNo = 73, .NativeName = "Savings account"})
        bank.tblBankSubAccCurrent = New tblBankSubAccCurrent(uow) With {.NativeName = "Savings account - current"}
        PostJournal(120, Account(1102), bank.tblBankSubAccCurrent, Account(4102), Nothing)
        Dim lines = ShowReport("تقرير أرصدة البنوك خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"BankAccount", "Savings account"}})
        Assert.Contains(lines, Function(l) l.Contains("Savings account | Account 1102 | 120.00"))
    End Sub

    <Fact>
    Public Sub TheCashBoxBalanceOnPeriodReportShowsACashBoxsMovementsInThePeriod()
        ' Cash box 74 receives 60 on account 1101 within the period of yesterday to tomorrow.
        Dim box As tblCashBox = Find("SerialNo = 74", Function() New tblCashBox(uow) With {.SerialNo = 74, .NativeName = "Petty cash"})
        PostJournal(60, Account(1101), box, Account(4101), Nothing)
        Dim lines = ShowReport("أرصدة الصناديق خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"CashBoxAccount", "Petty cash"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1101 | Petty cash | 60.00"))
    End Sub

    <Fact>
    Public Sub TheOtherSubAccountBalanceReportShowsASubAccountsPostedBalance()
        ' The other sub-account 75 is the reference of an 80 debit on account 1103.
        Dim other As tblOtherSubAccount = Find("SerialNo = 75", Function() New tblOtherSubAccount(uow) With {.SerialNo = 75, .NativeName = "Guarantees"})
        PostJournal(80, Account(1103), other, Account(4103), Nothing)
        Dim lines = ShowReport("أرصدة حسابات فرعية أخرى", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"OtherSubAccount", "Guarantees"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1103 | Guarantees | 80.00"))
    End Sub

    <Fact>
    Public Sub TheAccountBalanceReportShowsAnAccountsPostedBalance()
        ' 45 is debited on 5201 and credited on 1201. The debit account must show 45.00 and the
        ' credit account -45.00, each in both balance columns.
        PostJournal(45, Account(5201), Nothing, Account(1201), Nothing)
        Dim lines = ShowReport("أرصدة الحسابات", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.Contains("| Account 5201 | 45.00 | 45.00"))
        Assert.Contains(lines, Function(l) l.Contains("| Account 1201 | -45.00 | -45.00"))
    End Sub

    <Fact>
    Public Sub TheJournalVouchersPrintListsAPostedVoucherWithItsTotals()
        ' the Win module's journal voucher print (no parameters): each journal voucher with its number, status and totals
        Dim jv As tblJournalVoucherH = PostJournal(64, Account(5701), Nothing, Account(1701), Nothing)
        ' The description is changed after posting and committed, so the print reads the new text.
        jv.Description = "Printed journal" : uow.CommitChanges()
        Dim lines = ShowReport("سندات القيد", Nothing)
        ' Single requires exactly one line with this description.
        Dim at As Integer = lines.IndexOf(lines.Single(Function(l) l.Contains("Description: Printed journal")))
        ' The serial number is searched in the six lines from three before the description line
        ' through two after it (Skip(at - 3).Take(6)).
        Assert.Contains("SerialNo: " & jv.SerialNo, String.Join(" | ", lines.Skip(at - 3).Take(6)))
        ' One line from the description on must show 64.00 as a debit or a credit total.
        Assert.Contains(lines.Skip(at), Function(l) l.Contains("LocalDrTotal: 64.00") OrElse l.Contains("LocalCrTotal: 64.00"))
    End Sub

    <Fact>
    Public Sub EachJournalVoucherOfThePrintTotalsOnlyItsOwnLines()
        ' two vouchers printed together: each one's footer shows its own debit and credit totals, not the others' too
        For Each voucher In {Tuple.Create(31, "Printed journal A"), Tuple.Create(47, "Printed journal B")}
            ' Two vouchers of 31 and 47 use the same pair of accounts.
            Dim jv As tblJournalVoucherH = PostJournal(voucher.Item1, Account(5702), Nothing, Account(1702), Nothing)
            jv.Description = voucher.Item2 : uow.CommitChanges()
        Next
        Dim lines = ShowReport("سندات القيد", Nothing)
        For Each voucher In {Tuple.Create(31, "Printed journal A"), Tuple.Create(47, "Printed journal B")}
            Dim at As Integer = lines.IndexOf(lines.Single(Function(l) l.Contains("Description: " & voucher.Item2)))
            ' First takes the nearest GroupFooter1 after each description. It must show that
            ' voucher's own amount on both sides: 31.00, not 78.00 (31 + 47).
            Dim footer As String = lines.Skip(at).First(Function(l) l.StartsWith("[GroupFooter1]"))
            Assert.Contains("LocalDrTotal: " & voucher.Item1 & ".00", footer)
            Assert.Contains("LocalCrTotal: " & voucher.Item1 & ".00", footer)
        Next
    End Sub

    <Fact>
    Public Sub TheSalarySlipListsTheChosenEmployeesSalaryItemsOfTheMonth()
        ' HR's updater runs its scripts once and deletes them (an earlier program start in the tests' folder may have): the salary trigger and the slip's procedure from this checkout
        For Each script In {"CalculateSalary.sql", "SalarySlipSP.sql"}
            ' The path climbs four folders from the test binaries' base directory into the HR
            ' project's schema scripts, and the file's text is run through the session.
            uow.ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "HR", "src", "scripts", "Schema", script)))
        Next
        ' A fixed salary of 2800 for an employee at work.
        Dim employee As New HR.HrEmployee(uow) With {.CardNo = "321", .NativeName = "Nader", .JobStatus = HR.HrEmployee.JobStatusList.AtWork, .SalaryType = HR.HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 2800}
        uow.CommitChanges()
        ' The employee is committed first, so the salary header's own commit comes after him; the
        ' report is then asked for the header's SalaryMonth.
        Dim header As New HR.EmployeeSalaryH(uow)
        uow.CommitChanges()
        Dim lines = ShowReport("قسيمة الراتب", New Dictionary(Of String, Object) From {{"EmployeeNameParam", "Nader"}, {"SalaryMonthParam", header.SalaryMonth}})
        ' the employee's slip: his total, and the basic salary item the trigger calculated
        Assert.Contains(lines, Function(l) l.StartsWith("[GroupHeader1]") AndAlso l.Contains("TotalSalary: 2800") AndAlso l.Contains("EmployeeName: Nader"))
        Assert.Contains("[detailBand1] TransAmount: 2800 | Amount: 2800 | Note: الراتب الأساسي | Note_2: 1", lines)
    End Sub

    <Fact>
    Public Sub TheSchoolsAttendanceSheetMarksTheChosenEmployeesDaysOfTheMonth()
        uow.ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "HR", "src", "scripts", "Schema", "SP_SchoolsReport.sql")))
        Dim employee As New HR.HrEmployee(uow) With {.CardNo = "331", .NativeName = "Huda"}
        ' One working day of six hours on the 2nd of this month and a holiday on the 3rd, for a
        ' new employee.
        Dim worked As New HR.TimesEmployeeTable(uow) With {.HrEmployee = employee, .DateOfIn = New Date(Date.Today.Year, Date.Today.Month, 2), .DayStatus = HR.TimesEmployeeTable.DayStatusList.WorkingDay, .ActionInText = "07:30", .ActionOutText = "13:30", .TotalWorkingHours = 6}
        Dim holiday As New HR.TimesEmployeeTable(uow) With {.HrEmployee = employee, .DateOfIn = New Date(Date.Today.Year, Date.Today.Month, 3), .DayStatus = HR.TimesEmployeeTable.DayStatusList.Holiday}
        uow.CommitChanges()
        ' the month the report's prompt starts with (this month), the employee chosen by name
        Dim lines = ShowReport("دوام موظفي المدارس", New Dictionary(Of String, Object) From {{"Employee", "Huda"}})
        ' The employee's whole sheet is one Detail line; Single fails if there are none or
        ' several.
        Dim sheet As String = lines.Single(Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("EmployeeName: Huda"))
        ' a mark for each day (present, holiday) and the counts of each kind
        Assert.Contains("| 3: ع | 2: ح |", sheet)
        Assert.Contains("| Holiday: 1 |", sheet)
        Assert.Contains("| WorkDay: 1 |", sheet)
    End Sub

    <Fact>
    Public Sub TheStoppedPromotionsReportListsTheEmployeesWhosePromotionIsStopped()
        ' One employee whose promotion is stopped by years and one who is not stopped.
        Dim stopped As New HR.HrEmployee(uow) With {.CardNo = "341", .NativeName = "Walid", .StopPromotion = HR.HrEmployee.StopPromotionList.StopPromoteYears}
        Dim promoted As New HR.HrEmployee(uow) With {.CardNo = "342", .NativeName = "Yasser", .StopPromotion = HR.HrEmployee.StopPromotionList.NotStopped}
        uow.CommitChanges()
        ' This report asks no parameters, so answers is Nothing.
        Dim lines = ShowReport("الموظفون الموقوفة ترقيتهم", Nothing)
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("NativeName: Walid | StopPromotion: StopPromoteYears"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("NativeName: Yasser"))
    End Sub

    ''' <summary>A supplier of its own with a posted payable of this amount.</summary>
    Private Function Supplier(ByVal name As String, ByVal amount As Double) As tblSupplier
        ' Every supplier made here shares payables account 2301.
        Dim payables As tblAccount = Account(2301)
        Dim made As New tblSupplier(uow) With {.NativeName = name, .tblFund = fund, .tblAccount = payables}
        ' The amount is credited to payables with the supplier as reference, so the supplier's
        ' balance is the negative amount: 90 gives -90.00.
        PostJournal(amount, Account(5301), Nothing, payables, made)
        Return made
    End Function

    <Fact>
    Public Sub TheSupplierBalanceReportShowsASuppliersPostedBalance()
        Supplier("Cement supplier", 90)
        ' The row joins the payables account, the supplier and its balance twice.
        Dim lines = ShowReport("أرصدة الموردين", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.Contains("Account 2301 | Cement supplier | -90.00 | -90.00"))
    End Sub

    <Fact>
    Public Sub TheSupplierBalanceOnPeriodReportShowsASuppliersMovementsAndBalance()
        Supplier("Paint supplier", 95)
        ' The posting of 95 falls inside yesterday to tomorrow. Nothing is brought forward, so
        ' that column reads 0.00 and both the movement and the final balance read -95.00.
        Dim lines = ShowReport("أرصدة الموردين خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}})
        ' the period's movement, the balance brought forward and the final balance
        Assert.Contains(lines, Function(l) l.Contains("Account 2301 | Paint supplier | -95.00 | -95.00 | 0.00 | -95.00"))
    End Sub

    <Fact>
    Public Sub TheSupplierStatementReportListsTheSuppliersBalances()
        Supplier("Fuel supplier", 97)
        Dim lines = ShowReport("كشف حساب مورد", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.StartsWith("[detailBand1]") AndAlso l.Contains("NetAmount: -97.00") AndAlso l.Contains("SupplierName: Fuel supplier"))
    End Sub

    <Fact>
    Public Sub TheFundsTrialBalanceReportShowsTheFundsAccounts()
        PostJournal(33, Account(5401), Nothing, Account(1401), Nothing)
        ' Level is chosen by its item text, and Currency by the default currency's NativeName.
        Dim lines = ShowReport("ميزان مراجعة الموازنات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"Level", "الحساب"}, {"Currency", currency.NativeName}})
        Assert.Contains(lines, Function(l) l.StartsWith("[GHAccount]") AndAlso l.Contains("Debit: 33.00") AndAlso l.Contains("AccountsNativeName: Account 5401"))
    End Sub

    <Fact>
    Public Sub TheAssetBalanceReportShowsTheAssetAccounts()
        Dim car As tblAsset = Find("AssetNativeName = 'Garbage truck'", Function() New tblAsset(uow) With {.SerialNo = 76, .AssetNativeName = "Garbage truck"})
        ' The obligation is for the default currency at rate 1, to a supplier reused by name.
        Dim obligation As New tblObligationsH(uow) With {.tblCurrency = currency, .CurrencyRate = 1, .tblSupplier = Find("NativeName = 'Truck dealer'", Function() New tblSupplier(uow) With {.NativeName = "Truck dealer", .tblFund = fund, .tblAccount = Account(2301)})}
        ' One debit line of 70, with DrEQUAmount 70 at rate 1, on account 1501 for the asset.
        Dim line As New tblObligationsD(uow) With {.tblObligationsH = obligation, .tblAccount = Account(1501), .tblFund = fund, .tblAsset = car, .DrAmount = 70, .DrEQUAmount = 70}
        ' The obligation passes the stages of kind "Obligation" until it is numbered.
        Post(obligation, "Obligation")
        Dim lines = ShowReport("أرصدة الأصول", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}})
        ' In the detail row the balance prints unformatted as "70 |", while the footer below
        ' prints it as "70.00".
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("LocalAmountBalance: 70 |") AndAlso l.Contains("AssetName: Garbage truck"))
        ' the footer totals the final balances
        Assert.Contains(lines, Function(l) l.StartsWith("[GroupFooter1]") AndAlso l.Contains("LocalAmountBalance: 70.00"))
    End Sub

    ''' <summary>A transport voucher of the car to the municipality, one line to the landfill, saved as the program saves it.</summary>
    Private Function Transport(ByVal car As tblAsset, ByVal municipality As tblSupplier, ByVal landFill As tblSector, ByVal quantity As Double, ByVal price As Double) As TransportVoucherH
        Dim voucher As New TransportVoucherH(uow) With {.Car = car, .Municipality = municipality, .DocDate = Date.Today}
        ' Amount is given directly as quantity × price: 3 × 20 = 60 for the landfill test.
        Dim line As New TransportVoucherD(uow) With {.TransportVoucherH = voucher, .LandFill = landFill, .Quantity = quantity, .Price = price, .Amount = quantity * price}
        uow.CommitChanges()
        Return voucher
    End Function

    <Fact>
    Public Sub TheLandFillReportListsACarsTransportsToTheLandFills()
        Dim car As tblAsset = Find("AssetNativeName = 'Tipper 7'", Function() New tblAsset(uow) With {.SerialNo = 77, .AssetNativeName = "Tipper 7"})
        Dim town As tblSupplier = Find("NativeName = 'North town'", Function() New tblSupplier(uow) With {.NativeName = "North town", .tblFund = fund, .tblAccount = Account(2301)})
        Dim site As tblSector = Find("NativeName = 'East landfill'", Function() New tblSector(uow) With {.NativeName = "East landfill"})
        Transport(car, town, site, 3, 20)
        ' The car's item text is its serial number and name joined by two spaces, a dash and two
        ' spaces, so "77  -  Tipper 7" must match exactly.
        Dim lines = ShowReport("كشف سيارة للمكبات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today}, {"ToDate", Date.Today}, {"Car", "77  -  Tipper 7"}})
        ' the car's loads by day, per municipality and landfill
        Assert.Contains("North town / East landfill / Tipper 7", lines.Single(Function(l) l.Trim().StartsWith("DocDate |")))
        ' A trimmed row holds today's date in the yyyy-MM-dd form and the 3 loads.
        Assert.Contains(lines, Function(l) l.Trim() = Date.Today.ToString("yyyy-MM-dd") & " | 3")
    End Sub

    <Fact>
    Public Sub TheTransportVouchersReportTotalsTheTransportsByMunicipality()
        Dim car As tblAsset = Find("AssetNativeName = 'Tipper 8'", Function() New tblAsset(uow) With {.SerialNo = 78, .AssetNativeName = "Tipper 8"})
        Dim town As tblSupplier = Find("NativeName = 'South town'", Function() New tblSupplier(uow) With {.NativeName = "South town", .tblFund = fund, .tblAccount = Account(2301)})
        Dim site As tblSector = Find("NativeName = 'West landfill'", Function() New tblSector(uow) With {.NativeName = "West landfill"})
        ' 4 loads at 25 each; the totals line shows only the quantity 4 against the town.
        Transport(car, town, site, 4, 25)
        Dim lines = ShowReport("كشف سند اجمالي", New Dictionary(Of String, Object) From {{"FromDate", Date.Today}, {"ToDate", Date.Today}})
        ' the municipality report (the type the report starts with) totals the quantities
        Assert.Contains(lines, Function(l) l.Trim() = "South town | 4")
    End Sub

    <Fact>
    Public Sub TheCarsCostReportShowsACarsFuelAndPostedCosts()
        Dim car As tblAsset = Find("AssetNativeName = 'Tipper 9'", Function() New tblAsset(uow) With {.SerialNo = 79, .AssetNativeName = "Tipper 9"})
        Dim diesel As FuleType = Find("NativeName = 'Diesel'", Function() New FuleType(uow) With {.NativeName = "Diesel"})
        Dim fuel As New FuelConsumption(uow) With {.Car = car, .DocDate = Date.Today}
        ' A fuel line of 50 units at 2, with amount 100 given directly.
        Dim line As New FuelConsumptionD(uow) With {.FuelConsumption = fuel, .FuleType = diesel, .Quantity = 50, .Price = 2, .Amount = 100, .LineDate = Date.Today}
        uow.CommitChanges()
        ' Here the car is chosen by the asset name alone.
        Dim lines = ShowReport("تكلفة السيارات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"Car", "Tipper 9"}})
        ' the fuel: quantity, the cost per unit and the amount
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("amount: 100.00 | cost: 2.00 | Quantity: 50.00 | itemName: Diesel"))
    End Sub

    <Fact>
    Public Sub TheProjectsVouchersReportListsAProjectsVouchersByFundAndAccount()
        Dim road As tblProject = Find("NativeName = 'Road paving'", Function() New tblProject(uow) With {.SerialNo = 81, .NativeName = "Road paving"})
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Asphalt"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            ' Built like PostJournal, but each line also carries the project; Post numbers the
            ' voucher before the report reads it.
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side, .tblProject = road}
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, Account(5601), Account(1601))
            l.Amount = 55
        Next
        Post(jv, "Journal")
        Dim lines = ShowReport("سندات المشاريع", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"FromProject", "81  -  Road paving"}})
        ' Single requires one header line for account 5601; the two lines after it are read by
        ' position.
        Dim debit As Integer = lines.IndexOf(lines.Single(Function(l) l.Contains("AccountsNativeName: Account 5601")))
        Assert.Contains("VoucherName: Journal Voucher", lines(debit + 1))
        Assert.Contains("Debit: 55.00 | Credit: 0.00 | Descript: Asphalt", lines(debit + 1))
        ' the account's total closes its group
        Assert.Equal("[GroupFooter] NetAmount: 55.00", lines(debit + 2))
    End Sub

    <Fact>
    Public Sub TheSupplierBalanceOnPeriodReportNamesTheChosenCurrency()
        Supplier("Glass supplier", 96)
        ' The period report is asked with the Currency parameter answered.
        Dim lines = ShowReport("أرصدة الموردين خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"Currency", currency.NativeName}})
        Assert.DoesNotContain(lines, Function(l) l.StartsWith("(error"))
        Assert.Contains(lines, Function(l) l.Contains("Account 2301 | Glass supplier | -96.00"))
        ' No line may start with "(error", and the report header's XrLabel15 must show the
        ' currency's name.
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportHeader]") AndAlso l.Contains("XrLabel15: " & currency.NativeName))
    End Sub

    <Fact>
    Public Sub TheAccountBalanceReportLeavesOutZeroBalancesWhileTheirTickIsOff()
        ' an expense posted and reversed nets to zero: left out while "show zero balances" stays unticked
        PostJournal(30, Account(5801), Nothing, Account(1801), Nothing)
        ' The second posting reverses the first, so 5801 nets 30 − 30 = 0 and 1801 ends at -30 +
        ' 30 - 12 = -12.
        PostJournal(30, Account(1801), Nothing, Account(5801), Nothing)
        PostJournal(12, Account(5802), Nothing, Account(1801), Nothing)
        Dim lines = ShowReport("أرصدة الحسابات", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.Contains("| Account 5802 | 12.00 | 12.00"))
        ' 5802's 12 is listed, while 5801 must not appear at all.
        Assert.DoesNotContain(lines, Function(l) l.Contains("| Account 5801 |"))
    End Sub
End Class

''' <summary>The stored reports of the parts' report lists, opened with Show Report.</summary>
Public Class StoredReportTests
    Implements IClassFixture(Of MainWindowFixture)
    ''' <summary>
    ''' fixture and uow work as in ReportTests; this class makes no shared currency or fund, and
    ''' each test creates its own rows.
    ''' </summary>
    Private ReadOnly fixture As MainWindowFixture
    Private ReadOnly uow As UnitOfWork

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
    End Sub

    ''' <summary>Show Report on the stored report of that name in the report list of the navigation item; returns what the preview listed.</summary>
    Private Function ShowStored(ByVal itemId As String, ByVal name As String) As IList(Of String)
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As DevExpress.ExpressApp.SystemModule.ShowNavigationItemController = main.GetController(Of DevExpress.ExpressApp.SystemModule.ShowNavigationItemController)()
        ' SelectMany searches the items of every navigation group, so the item is found in
        ' whichever group holds it; First takes the first match.
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.SelectMany(Function(g) g.Items).First(Function(i) i.Id = itemId))
        Dim list As ListView = CType(main.View, ListView)
        ' The ReportData is looked up by Name in the list view's own object space before it is
        ' selected.
        list.SetSelection(New Object() {list.ObjectSpace.FindObject(Of ReportData)(CriteriaOperator.Parse("Name = ?", name))})
        ' ShowReport is the action for the stored ReportData. No parameter window is answered
        ' here; the preview is closed right after it runs.
        Dim action As DevExpress.ExpressApp.Actions.SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ShowReport"), DevExpress.ExpressApp.Actions.SimpleAction)
        main.Execute(action, AddressOf action.DoExecute)
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheCapitalizationArchiveListsTheVouchersWithTheirAssets()
        ' the capitalized line comes from a journal voucher's line
        Dim source As New tblJournalVoucherH(uow)
        ' The source voucher and line are saved once before they get their numbers.
        Dim sourceLine As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = source}
        uow.CommitChanges()
        ' 2417 and 1 are set only after the first commit, so they replace whatever the first save
        ' gave, and the second commit stores them.
        source.SerialNo = 2417 : sourceLine.SerialNo = 1
        uow.CommitChanges()
        Dim asset As New Assets.assetsAsset(uow) With {.NativeName = "Photocopier"}
        Dim voucher As New Assets.assetsCapitalizationVoucherH(uow) With {.Description = "New office equipment", .ManualRef = "CAP-17"}
        ' The capitalization line points at that voucher through its type and the numbers 2417 and
        ' 1; the amount 900 = 2 × 450 is given directly.
        Dim line As New Assets.assetsCapitalizationVoucherD(uow) With {.assetsCapitalizationVoucherH = voucher, .Asset = asset, .VoucherType = "JournalVoucherType", .VoucherNo = 2417, .DetailsVoucherNo = 1, .Quantity = 2, .UnitPrice = 450, .Amount = 900}
        uow.CommitChanges()
        Dim lines = ShowStored("AssetsReports_ListView", "CapitalizationReport")
        Dim at As Integer = lines.IndexOf(lines.Single(Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("ManualRef: CAP-17 | Description: New office equipment")))
        ' The asset's line must directly follow its voucher's Detail line, indented four spaces.
        Assert.Equal("    [LineDetail] NativeName: Photocopier | Quantity: 2.00 | UnitPrice: 450.00 | Amount: 900.00 | EquivalentAmount: 0.00", lines(at + 1))
    End Sub

    <Fact>
    Public Sub TheArchivesListTheirVouchersWithTheirAssets()
        ' A new Guid suffix gives each run a UserName not used before.
        Dim employee As New HR.HrEmployee(uow) With {.NativeName = "Adel", .UserName = "adel" & Guid.NewGuid().ToString("N")}
        ' One desk, with its own fund, passes through the custody, return, transfer, sale,
        ' exclusion and depreciation vouchers below.
        Dim desk As New Assets.assetsAsset(uow) With {.NativeName = "Desk", .AssetsFund = New tblFund(uow) With {.NativeName = "Furniture fund"}}
        Dim custody As New Assets.assetsCustodyVoucherH(uow) With {.Employee = employee, .ManualRef = "CUS-3"}
        Dim c As New Assets.assetsCustodyVoucherD(uow) With {.assetsCustodyVoucherH = custody, .Asset = desk, .Quantity = 1, .Notes = "Room 4"}
        ' The return voucher has a header only, with no line.
        Dim giveBack As New Assets.assetsReturnsCustodyVoucherH(uow) With {.Employee = employee, .ManualRef = "RET-3"}
        Dim move As New Assets.assetsTransferVoucherH(uow) With {.Description = "To the annex", .ManualRef = "TRF-3"}
        Dim t As New Assets.assetsTransferVoucherD(uow) With {.assetsTransferVoucherH = move, .Asset = desk, .Quantity = 1, .Room = "Annex 2", .AssetsFund = New tblFund(uow) With {.NativeName = "Annex fund"}}
        Dim sale As New Assets.assetsSaleVoucherH(uow) With {.Description = "Old furniture", .ManualRef = "SAL-3"}
        Dim shekel As tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        ' The sale and exclusion lines use the default currency.
        Dim s1 As New Assets.assetsSaleVoucherD(uow) With {.assetsSaleVoucherH = sale, .Currency = shekel, .Asset = desk, .Quantity = 1, .UnitPrice = 60}
        Dim exclusion As New Assets.assetsExclusionVoucherH(uow) With {.Description = "Broken", .ManualRef = "EXC-3"}
        Dim x As New Assets.assetsExclusionVoucherD(uow) With {.assetsExclusionVoucherH = exclusion, .Currency = shekel, .Asset = desk, .Quantity = 1}
        Dim depreciation As New Assets.assetsDepreciationVoucherH(uow) With {.Notes = "Year end", .ManualRef = "DEP-3"}
        Dim d As New Assets.assetsDepreciationVoucherD(uow) With {.assetsDepreciationVoucherH = depreciation, .Asset = desk, .TotalDepreciationOfPeriod = 12}
        uow.CommitChanges()
        Dim all As New List(Of String)
        ' Each report's lines follow a "##### name" marker in one list, so the assertions below
        ' search across all six reports.
        For Each name In {"CustodyReport", "ReturnsCustodyReport", "TransferReport", "SaleReport", "ExcludeReport", "DepreciationReport"}
            all.Add("##### " & name)
            all.AddRange(ShowStored("AssetsReports_ListView", name))
        Next
        ' each archive: its voucher (with its employee where it has one) and the asset's line as the voucher's code computed it
        For Each expected In {"ManualRef: CUS-3 | NativeName: Adel", "ManualRef: RET-3 | NativeName: Adel", "ManualRef: TRF-3", "ManualRef: SAL-3", "ManualRef: EXC-3", "ManualRef: DEP-3"}
            Assert.Contains(all, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains(expected))
        Next
        ' CustodyDate is expected to be today, although the custody line sets no date, and it
        ' prints as dd/MM/yyyy.
        Assert.Contains("    [LineDetail] NativeName: Desk | CustodyDate: " & Date.Today.ToString("dd/MM/yyyy") & " | Quantity: 1.00 | Notes: Room 4", all)
        Assert.Contains("    [LineDetail] NativeName: Desk | Quantity: 1.00 | NativeName_3: Annex fund | Room: Annex 2", all)
        ' The sale of one desk at 60 gives an amount of 60.00 and net sales of 60.00, with a book
        ' value of 0.00.
        Assert.Contains("    [LineDetail] NativeName: Desk | Quantity: 1.00 | UnitPrice: 60.00 | Amount: 60.00 | BookValue: 0.00 | NetSales: 60.00", all)
        Assert.Contains(all, Function(l) l.StartsWith("    [LineDetail] NativeName: Desk") AndAlso l.Contains("TotalDepreciationOfPeriod: 12.00"))
    End Sub

    ''' <summary>A choice of an HR report menu on the view of that id showing the object; returns what the preview listed.</summary>
    Private Function HrMenu(ByVal viewId As String, ByVal obj As Object, ByVal actionId As String, ByVal data As String) As IList(Of String)
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        ' The list view of that id is created over a collection source of the object's type, in a
        ' new object space, and shown in the main window.
        main.ShowView(fixture.App.CreateListView(viewId, fixture.App.CreateCollectionSource(space, obj.GetType(), viewId), True), Nothing)
        CType(main.View, ListView).SetSelection(New Object() {space.GetObject(obj)})
        Dim action As DevExpress.ExpressApp.Actions.SingleChoiceAction = CType(main.VisibleActions().Single(Function(a) a.Id = actionId), DevExpress.ExpressApp.Actions.SingleChoiceAction)
        ' Menus may nest one level: an item with children contributes its children, and any other
        ' item itself. The choice is matched by the text of its Data.
        Dim item = action.Items.SelectMany(Function(i) If(i.Items.Count > 0, i.Items.Cast(Of DevExpress.ExpressApp.Actions.ChoiceActionItem)(), {i})).First(Function(i) CStr(i.Data) = data)
        main.Execute(action, Sub() action.DoExecute(item))
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheEmployeeTimeAttendanceReportListsEachEmployeesDays()
        Dim employee As New HR.HrEmployee(uow) With {.CardNo = "301", .NativeName = "Basel"}
        Dim period As New HR.TimesEmployeeTableView(uow) With {.StartDate = Date.Today.AddDays(-1), .EndDate = Date.Today}
        ' A working day of 7.5 hours inside the period that runs from yesterday to today.
        Dim day As New HR.TimesEmployeeTable(uow) With {.HrEmployee = employee, .DateOfIn = Date.Today, .DayName = "Tuesday", .ActionInText = "08:00", .ActionOutText = "15:30", .TotalWorkingHours = 7.5}
        uow.CommitChanges()
        Dim lines = HrMenu("TimesEmployeeTableView_ListView", period, "TimesEmployeeAttendanceReports", "83")
        ' IndexOf gives -1 when the header is missing, so at > 0 fails then as well as when the
        ' header is the first line.
        Dim at As Integer = lines.IndexOf("[EmployeeHeader] EmployeeLabel: الموظف | NativeName: Basel")
        Assert.True(at > 0)
        ' The day's line and then the footer with the 7.50 total must come right after the
        ' employee header.
        Assert.Equal("[Detail] DateOfIn: " & Date.Today.ToString("dd/MM/yyyy") & " | DayName: Tuesday | ActionInText: 08:00 | ActionOutText: 15:30", lines(at + 1))
        Assert.Equal("[EmployeeFooter] TotalLabel: مجموع ساعات العمل | TotalWorkingHours: 7.50", lines(at + 2))
    End Sub

    <Fact>
    Public Sub TheStoppedSalariesReportListsTheEmployeesNotAtWork()
        Dim stopped As New HR.HrEmployee(uow) With {.NativeName = "Samir", .JobStatus = HR.HrEmployee.JobStatusList.NotWork, .SalaryAmount = 2400}
        Dim working As New HR.HrEmployee(uow) With {.NativeName = "Hani", .JobStatus = HR.HrEmployee.JobStatusList.AtWork, .SalaryAmount = 2600}
        Dim header As New HR.EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' the salary menu of the monthly salary list, on its header
        Dim lines = HrMenu("CalculateSalary_EmployeeSalaryHeader_ListView", header, "SalaryReports", "61")
        ' The employee who is not at work is listed with a salary of 2,400.00, with thousands
        ' separator; the one at work is not listed.
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("NativeName: Samir | SalaryAmount: 2,400.00"))
        Assert.DoesNotContain(lines, Function(l) l.Contains("NativeName: Hani"))
    End Sub

    <Fact>
    Public Sub TheTotalSalaryReportPivotsTheMonthsSalaryItemsByEmployee()
        ' HR's updater runs its scripts once and deletes them (an earlier program start in the tests' folder may have): the salary trigger and the report's procedure from this checkout
        For Each script In {"CalculateSalary.sql", "testSP.sql"}
            uow.ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "HR", "src", "scripts", "Schema", script)))
        Next
        ' A fixed salary of 3100; the employee is committed before the salary header, whose commit
        ' follows.
        Dim employee As New HR.HrEmployee(uow) With {.CardNo = "311", .NativeName = "Rami", .JobStatus = HR.HrEmployee.JobStatusList.AtWork, .SalaryType = HR.HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 3100}
        uow.CommitChanges()
        Dim header As New HR.EmployeeSalaryH(uow)
        uow.CommitChanges()
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        ' This view is opened as in HrMenu, but ReportOfTotalSalary is a simple action, so it runs
        ' without a choice.
        main.ShowView(fixture.App.CreateListView("CalculateSalary_EmployeeSalaryHeader_ListView", fixture.App.CreateCollectionSource(space, GetType(HR.EmployeeSalaryH), "CalculateSalary_EmployeeSalaryHeader_ListView"), True), Nothing)
        CType(main.View, ListView).SetSelection(New Object() {space.GetObject(header)})
        Dim action As DevExpress.ExpressApp.Actions.SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ReportOfTotalSalary"), DevExpress.ExpressApp.Actions.SimpleAction)
        main.Execute(action, AddressOf action.DoExecute)
        PreviewWindow.CloseAll()
        ' the month's salary items (TestSP) pivoted by sub-department and employee: his basic salary
        Dim lines As IList(Of String) = PreviewWindow.LastLines
        ' After trimming, the row starts with "|", so the pivot's cell before the employee's name
        ' is empty.
        Assert.Contains(lines, Function(l) l.Trim() = "| Rami | 3100")
    End Sub

    <Fact>
    Public Sub AnInplaceReportOfTheVouchersClassPrintsTheVoucherOfItsView()
        ' a voucher print the user stored (ReportAll) over the payments, in place, with its layout
        Dim print As New ReportAll(uow) With {.DocReportType = ReportAll.ReportTypes.Payment, .IsDefault = True, .IsInplaceReport = True}
        ' The layout has a single Detail band with one label bound to the payment's Description.
        ' It is loaded from XML and saved into the ReportAll of type Payment, marked default and
        ' in-place.
        Dim layout As New DevExpress.ExpressApp.Reports.XafReport With {.ReportName = "Payment print"}
        layout.LoadLayout(New IO.MemoryStream(Text.Encoding.UTF8.GetBytes("<XtraReportsLayoutSerializer ControlType=""DevExpress.ExpressApp.Reports.XafReport"" DataType=""FundAccountingSys.Module.tblPaymentH""><Bands><Item1 ControlType=""DetailBand"" Name=""Detail""><Controls><Item1 ControlType=""XRLabel"" Name=""Description""><DataBindings><Item1 PropertyName=""Text"" DataMember=""Description"" /></DataBindings></Item1></Controls></Item1></Bands></XtraReportsLayoutSerializer>")))
        print.SaveReport(layout)
        ' Two payments exist; the print must list only the one shown in the detail view.
        Dim payment As New tblPaymentH(uow) With {.Description = "Stationery for the council"}
        Dim other As New tblPaymentH(uow) With {.Description = "Fuel for the trucks"}
        uow.CommitChanges()
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        ' The detail view is created for the payment as loaded into a new object space.
        Dim view As DetailView = fixture.App.CreateDetailView(space, "FundAccountingSys.Module.tblPaymentH_DetailView", True, space.GetObject(payment))
        fixture.App.ShowViewStrategy.ShowView(New ShowViewParameters(view) With {.TargetWindow = TargetWindow.NewWindow}, New ShowViewSource(fixture.App.MainWindow, Nothing))
        ' The detail view opens in a new window, and the newest window is taken as that one.
        Dim window As WinWindow = fixture.App.Windows.Last()
        Dim action As DevExpress.ExpressApp.Actions.SingleChoiceAction = CType(window.VisibleActions().Single(Function(a) a.Id = "ShowInReport"), DevExpress.ExpressApp.Actions.SingleChoiceAction)
        window.Execute(action, Sub() action.DoExecute(action.Items.Single(Function(i) i.Caption = "Payment print")))
        PreviewWindow.CloseAll()
        ' The detail window is closed after the preview, so later tests find the main window in
        ' front.
        window.Form.Close()
        Dim lines As IList(Of String) = PreviewWindow.LastLines
        ' The first preview line names the report by its ReportName.
        Assert.Equal("Report: Payment print", lines(0))
        Assert.Equal({"[Detail] Description: Stationery for the council"}, lines.Where(Function(l) l.StartsWith("[Detail]")).ToArray())
    End Sub

    <Fact>
    Public Sub TheAssetsFundReportShowsTheChosenAssetsCostAndValue()
        ' Assets' updater runs its scripts once and deletes them (an earlier program start in the tests' folder may have): the report's procedure from this checkout
        uow.ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "Assets", "src", "scripts", "Assets", "AssetsDetailFund.sql")))
        ' A generator with one transaction: cost 5000 added and a book value of 4800. The report's
        ' accumulated depreciation is 5000 − 4800 = 200.
        Dim asset As New Assets.assetsAsset(uow) With {.NativeName = "Generator", .SerialNo = 8801}
        Dim moved As New Assets.assetsAssetsTransaction(uow) With {.AssetsAsset = asset, .SerialNo = 1, .TransactionDate = Date.Today, .Quantity = 1, .ExpectedCost = 5000, .InQuantity = 1, .EQUAmount = 5000, .BalanceOfBookValue = 4800}
        uow.CommitChanges()
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        main.ShowView(fixture.App.CreateListView(space, GetType(Assets.assetsAsset), True), Nothing)
        CType(main.View, ListView).SetSelection(New Object() {space.GetObject(asset)})
        Dim action As DevExpress.ExpressApp.Actions.SingleChoiceAction = CType(main.VisibleActions().Single(Function(a) a.Id = "AssetsFundReport"), DevExpress.ExpressApp.Actions.SingleChoiceAction)
        ' Choice "1" of AssetsFundReport on the asset's list.
        main.Execute(action, Sub() action.DoExecute(action.Items.Single(Function(i) CStr(i.Data) = "1")))
        Dim form As System.Windows.Forms.Form = ParametersForm.Current
        ' The combos are filled here without Answer. The level text keeps its leading space,
        ' because Single compares whole item texts.
        For Each given In New Dictionary(Of String, String) From {{"Asset1", "Generator"}, {"Asset2", "Generator"}, {"level", " الاصل"}}
            Dim combo As System.Windows.Forms.ComboBox = CType(form.Controls.Find(given.Key, True).Single(), System.Windows.Forms.ComboBox)
            combo.SelectedItem = combo.Items.Cast(Of Object)().Single(Function(i) i.ToString() = given.Value)
        Next
        CType(form.Controls.Find("OkButton", True).Single(), System.Windows.Forms.Button).PerformClick()
        PreviewWindow.CloseAll()
        ' the asset's cost added in the period, its depreciation so far and its net value, and the report's totals
        Dim lines As IList(Of String) = PreviewWindow.LastLines
        ' The group header shows the net value, the depreciation and the debit of 5000, and it
        ' ends with the asset's name.
        Assert.Contains(lines, Function(l) l.StartsWith("[GroupHeader1] NetValue: 4800.00 | NewAccumulatedDepreciation: 200.00") AndAlso l.Contains("Debit: 5000.00") AndAlso l.EndsWith("Assets: Generator"))
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportFooter] NetValue: 4800.00"))
    End Sub
End Class

''' <summary>
''' Billing's report actions (REPORTS_ACTIONS_ViewController) on the layouts Billing's updater stores,
''' each asked its parameters object as the framework asks it and previewed.
''' </summary>
Public Class BillingReportTests
    Implements IClassFixture(Of BillingFixture)
    ''' <summary>
    ''' fixture is the Billing application shared by the class's tests.
    ''' </summary>
    Private ReadOnly fixture As BillingFixture
    ''' <summary>
    ''' os is an object space of the Billing application. Rows are created and committed through it,
    ''' and parameters objects take them with their own ObjectSpace.GetObject.
    ''' </summary>
    Private ReadOnly os As DevExpress.ExpressApp.Xpo.XPObjectSpace

    Public Sub New(ByVal fixture As BillingFixture)
        Me.fixture = fixture
        os = CType(fixture.App.CreateObjectSpace(), DevExpress.ExpressApp.Xpo.XPObjectSpace)
    End Sub

    ''' <summary>The list of the navigation item in the main window, with the object selected in it.</summary>
    Private Function Choose(ByVal group As String, ByVal viewId As String, ByVal obj As Object) As WinWindow
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As DevExpress.ExpressApp.SystemModule.ShowNavigationItemController = main.GetController(Of DevExpress.ExpressApp.SystemModule.ShowNavigationItemController)()
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = group).Items.Single(Function(i) i.Id = viewId))
        Dim list As ListView = CType(main.View, ListView)
        ' GetObject loads obj into the list's object space before it is selected.
        list.SetSelection(New Object() {list.ObjectSpace.GetObject(obj)})
        Return main
    End Function

    ''' <summary>Runs the window's action; the report's parameters object comes up in its popup, is filled as the user fills it and accepted. Returns what the preview listed.</summary>
    Private Function Run(ByVal window As WinWindow, ByVal actionId As String, ByVal fill As Action(Of Object)) As IList(Of String)
        ' The action must be visible on the given window; Single fails if it is missing or listed
        ' twice.
        Dim action As DevExpress.ExpressApp.Actions.SimpleAction = CType(window.VisibleActions().Single(Function(a) a.Id = actionId), DevExpress.ExpressApp.Actions.SimpleAction)
        window.Execute(action, AddressOf action.DoExecute)
        If fill IsNot Nothing Then
            ' After the action runs, the newest window is taken as the parameters popup, and fill
            ' gets its current object.
            Dim popup As WinWindow = fixture.App.Windows.Last()
            fill(popup.View.CurrentObject)
            ' Accept runs through the popup's single DialogController, then the popup is closed
            ' before the preview is closed.
            popup.Controllers.OfType(Of DialogController)().Single().AcceptAction.DoExecute()
            popup.Form.Close()
        End If
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheBillsReportListsTheBillsOfTheChosenCycleWithTheirLines()
        Dim service As Billing.BIS_SERVICES_TYPES = os.CreateObject(Of Billing.BIS_SERVICES_TYPES)()
        ' The service, with interval and factor 1 and its revenue, is committed before the cycles
        ' refer to it.
        service.NativeName = "Water" : service.INTERVAL = 1 : service.MuliplicationFactor = 1
        service.REVENUE = os.CreateObject(Of RMISSystem.Module.tblRMISRevenue)()
        os.CommitChanges()
        Dim cycle As Billing.BIS_CYCLES = os.CreateObject(Of Billing.BIS_CYCLES)()
        ' Two cycles of the same service. Bill 501 with a line of 5 belongs to the chosen cycle,
        ' and bill 401 to the other.
        cycle.SERVICE_TYPE = service : cycle.CYCLE_NO = "12/2026"
        Dim other As Billing.BIS_CYCLES = os.CreateObject(Of Billing.BIS_CYCLES)()
        other.SERVICE_TYPE = service : other.CYCLE_NO = "10/2026"
        Dim bill As Billing.BIS_BILL_HEADER = os.CreateObject(Of Billing.BIS_BILL_HEADER)()
        bill.CYCLE_NO = cycle : bill.SERVICE_TYPE = service : bill.BILL_NO = 501 : bill.BENEFICIARY_NAME = "Nadia" : bill.TOTAL_AMOUNT = 42.5D
        Dim line As Billing.BIS_BILL_DETAIL = os.CreateObject(Of Billing.BIS_BILL_DETAIL)()
        line.BIS_BILL_HEADER = bill : line.NATIVE_NAME = "Sewage fee" : line.AMOUNT = 5
        Dim older As Billing.BIS_BILL_HEADER = os.CreateObject(Of Billing.BIS_BILL_HEADER)()
        older.CYCLE_NO = other : older.SERVICE_TYPE = service : older.BILL_NO = 401 : older.BENEFICIARY_NAME = "Omar" : older.TOTAL_AMOUNT = 10
        os.CommitChanges()
        ' The fill sets the parameters' CYCLES to the chosen cycle, loaded into the parameters
        ' object's own object space.
        Dim lines = Run(Choose("Billing", "BIS_BILL_HEADER_ListView", bill), "BillsReportsAction",
                        Sub(p) CType(p, Billing.BILLS_REPORT_PARAMETER).CYCLES = CType(p, Billing.BILLS_REPORT_PARAMETER).ObjectSpace.GetObject(cycle))
        ' the chosen cycle's bill with its line, not the other cycle's
        Dim at As Integer = lines.IndexOf(lines.Single(Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("BILL_NO: 501 | BENEFICIARY_NAME: Nadia")))
        ' The bill's line is expected right after its Detail line.
        Assert.Contains("NATIVE_NAME: Sewage fee | AMOUNT: 5.00", lines(at + 1))
        Assert.DoesNotContain(lines, Function(l) l.Contains("BILL_NO: 401"))
    End Sub

    ''' <summary>The view of that id showing the object: a list in the main window with it selected, or its detail view in a window of its own.</summary>
    Private Function Show(ByVal viewId As String, ByVal obj As Object) As WinWindow
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        ' A detail view is shown in a new window, and the newest window is returned. Any other id
        ' is taken as a list view in the main window.
        If viewId.EndsWith("_DetailView") Then
            Dim view As DetailView = fixture.App.CreateDetailView(space, viewId, True, space.GetObject(obj))
            fixture.App.ShowViewStrategy.ShowView(New ShowViewParameters(view) With {.TargetWindow = TargetWindow.NewWindow}, New ShowViewSource(fixture.App.MainWindow, Nothing))
            Return fixture.App.Windows.Last()
        End If
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        main.ShowView(fixture.App.CreateListView(viewId, fixture.App.CreateCollectionSource(space, obj.GetType(), viewId), True), Nothing)
        CType(main.View, ListView).SetSelection(New Object() {space.GetObject(obj)})
        Return main
    End Function

    ''' <summary>A revenue customer with debts on an agreement of two revenues (water 30, of which 10 paid; waste 12).</summary>
    Private Function Debtor(ByVal name As String) As RMISSystem.Module.tblRMISCustomer
        Dim customer As RMISSystem.Module.tblRMISCustomer = os.CreateObject(Of RMISSystem.Module.tblRMISCustomer)()
        customer.NativeName = name
        Dim water As RMISSystem.Module.tblRMISRevenue = os.CreateObject(Of RMISSystem.Module.tblRMISRevenue)()
        water.NativeName = name & " water"
        Dim waste As RMISSystem.Module.tblRMISRevenue = os.CreateObject(Of RMISSystem.Module.tblRMISRevenue)()
        waste.NativeName = name & " waste"
        Dim agreement As RMISSystem.Module.RMIS_AGREEMENTS = os.CreateObject(Of RMISSystem.Module.RMIS_AGREEMENTS)()
        ' Every debtor's agreement is numbered 7001, whatever the customer.
        agreement.AGREEMENT_ID = 7001 : agreement.BENEFICIARY_NAME_A = name
        ' Each tuple is revenue, total and paid: water is 30 with 10 paid and waste is 12 unpaid,
        ' so the customer owes 42 in all and has paid 10.
        For Each debt In {Tuple.Create(water, 30.0, 10.0), Tuple.Create(waste, 12.0, 0.0)}
            Dim d As RMISSystem.Module.RMISDBDetail = os.CreateObject(Of RMISSystem.Module.RMISDBDetail)()
            d.CustomerName = customer : d.RevenueName = debt.Item1 : d.AgreementNo = agreement
            d.TotalAmount = debt.Item2 : d.PrevPayment = debt.Item3 : d.TransactionDate = Date.Today : d.DocumentName = "Invoice"
        Next
        os.CommitChanges()
        Return customer
    End Function

    ''' <summary>One of the customer reports (the choices of the customers' reports action on the revenue filter form), for the customer chosen in its parameters.</summary>
    Private Function CustomerReport(ByVal caption As String, ByVal customer As RMISSystem.Module.tblRMISCustomer) As IList(Of String)
        ' The filter object is shown only to reach the CustomerReports action on its detail view.
        Dim filter As RMISSystem.Module.RMISFilterObject = os.CreateObject(Of RMISSystem.Module.RMISFilterObject)()
        Dim window As WinWindow = Show("RMISFilterObject_DetailView", filter)
        Dim action As DevExpress.ExpressApp.Actions.SingleChoiceAction = CType(window.VisibleActions().Single(Function(a) a.Id = "CustomerReports"), DevExpress.ExpressApp.Actions.SingleChoiceAction)
        ' The report is picked by the item's caption; the popup that follows must hold a
        ' CustomerAccountsReportParameter.
        window.Execute(action, Sub() action.DoExecute(action.Items.Single(Function(i) i.Caption = caption)))
        Dim popup As WinWindow = fixture.App.Windows.Last()
        Dim parameters As Billing.CustomerAccountsReportParameter = CType(popup.View.CurrentObject, Billing.CustomerAccountsReportParameter)
        parameters.Customer = parameters.ObjectSpace.GetObject(customer)
        popup.Controllers.OfType(Of DialogController)().Single().AcceptAction.DoExecute()
        ' The popup and then the detail window are closed before the previews.
        popup.Form.Close()
        window.Form.Close()
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheCustomerAgreementsReportListsTheChosenCustomersDebtsByAgreement()
        ' The group header is read at index 2, the third line, and the water debt right after it.
        Dim lines = CustomerReport("كشف إشتراكات المكلف", Debtor("Hala"))
        ' the agreement, then its debts
        Assert.Equal("[GroupHeader1] AgreementLabel: الاشتراك | AGREEMENT_ID: 7001 | BENEFICIARY_NAME_A: Hala", lines(2))
        Assert.Contains("NativeName: Hala water | TotalAmount: 30.00 | PrevPayment: 10.00", lines(3))
        ' The footer, the last line, totals 30 + 12 = 42.00.
        Assert.Equal("[ReportFooter] TotalLabel: المجموع | TotalAmount: 42.00", lines.Last())
    End Sub

    <Fact>
    Public Sub TheCustomerDebtsReportListsTheChosenCustomersDebtsAndPayments()
        ' Both Detail lines must belong to this customer: one per debt.
        Dim lines = CustomerReport("كشف ديون المكلف", Debtor("Karim"))
        ' only the chosen customer's debts, with the totals owed and paid
        Assert.Equal(2, lines.Where(Function(l) l.StartsWith("[Detail]")).Count())
        Assert.All(lines.Where(Function(l) l.StartsWith("[Detail]")), Sub(l) Assert.Contains("NativeName_2: Karim", l))
        ' The footer shows 42.00 owed and 10.00 paid.
        Assert.Equal("[ReportFooter] TotalLabel: المجموع | TotalAmount: 42.00 | PrevPayment: 10.00", lines.Last())
    End Sub

    <Fact>
    Public Sub TheDetailedCustomerAccountReportListsEveryLineOfTheChosenCustomer()
        Dim lines = CustomerReport("كشف حساب مكلف - مفصل", Debtor("Lina"))
        ' The customer's group header is again the third line.
        Assert.Equal("[GroupHeader1] CustomerLabel: المكلف | NativeName: Lina", lines(2))
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("NativeName: Lina waste | TotalAmount: 12.00 | PrevPayment: 0.00 | TransactionType: D"))
    End Sub

    <Fact>
    Public Sub TheCustomersBalancesByRevenueReportTotalsEachRevenue()
        ' Each revenue has its own group, with its own total of 30.00 or 12.00.
        Dim lines = CustomerReport("أرصدة المكلفين حسب الإيراد", Debtor("Majd"))
        ' a group per revenue with its total
        Assert.Contains("[GroupHeader1] RevenueLabel: الإيراد | NativeName: Majd water | TotalAmount: 30.00", lines)
        Assert.Contains("[GroupHeader1] RevenueLabel: الإيراد | NativeName: Majd waste | TotalAmount: 12.00", lines)
    End Sub

    <Fact>
    Public Sub TheReadingsReportListsTheReadingsOfTheChosenCycle()
        Dim service As Billing.BIS_SERVICES_TYPES = os.CreateObject(Of Billing.BIS_SERVICES_TYPES)()
        service.NativeName = "Gas" : service.INTERVAL = 1 : service.MuliplicationFactor = 1
        service.REVENUE = os.CreateObject(Of RMISSystem.Module.tblRMISRevenue)()
        os.CommitChanges()
        Dim cycle As Billing.BIS_CYCLES = os.CreateObject(Of Billing.BIS_CYCLES)()
        cycle.SERVICE_TYPE = service : cycle.CYCLE_NO = "12/2026"
        Dim reading As Billing.BIS_READINGS = os.CreateObject(Of Billing.BIS_READINGS)()
        ' The reading refers to the cycle only through its CYCLE_NOP text, equal to the cycle's
        ' CYCLE_NO.
        reading.SERVICE_TYPE = service : reading.CYCLE_NOP = "12/2026" : reading.AreaName = "East"
        ' The consumption of 35 = 135 − 100 is given directly.
        reading.PREVIOUS_READING = 100 : reading.CURRENT_READING = 135 : reading.CONSUMPTION_AMOUNT = 35
        os.CommitChanges()
        Dim lines = Run(Show("BIS_CYCLES_ListView", cycle), "READINGS_REPORT",
                        Sub(p) CType(p, Billing.READINGS_REPORT_PARAMETER).CYCLES = CType(p, Billing.READINGS_REPORT_PARAMETER).ObjectSpace.GetObject(cycle))
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail] AreaName: East | CYCLE_NOP: 12/2026 | PREVIOUS_READING: 100 | CURRENT_READING: 135") AndAlso l.EndsWith("CONSUMPTION_AMOUNT: 35"))
    End Sub

    <Fact>
    Public Sub TheCreditNoteReportShowsTheNoteOfTheDetailView()
        ' The note is numbered 8801 and has one line of 14, for a new customer.
        Dim note As RMISSystem.Module.tblRMISCreditNoteH = os.CreateObject(Of RMISSystem.Module.tblRMISCreditNoteH)()
        note.SerialNo = 8801 : note.Remarks = "Overbilled"
        note.tblRMISCustomer = os.CreateObject(Of RMISSystem.Module.tblRMISCustomer)() : note.tblRMISCustomer.NativeName = "Rami"
        Dim line As RMISSystem.Module.tblRMISCreditNoteD = os.CreateObject(Of RMISSystem.Module.tblRMISCreditNoteD)()
        line.tblRMISCreditNoteH = note : line.Description = "Refund" : line.Amount = 14
        os.CommitChanges()
        ' With fill Nothing, no parameters popup is expected; the report prints the note of the
        ' detail view.
        Dim lines = Run(Show("tblRMISCreditNoteH_DetailView", note), "CreditNoteReport", Nothing)
        ' the note of the view, its total of lines and its line
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail] SerialNo: 8801") AndAlso l.Contains("NativeName: Rami") AndAlso l.Contains("CDSummation: 14.00"))
        Assert.Contains(lines, Function(l) l.Trim().StartsWith("[LineDetail] Description: Refund | Amount: 14.00"))
        ' Exactly one Detail band: the note of the view.
        Assert.Equal(1, lines.Where(Function(l) l.StartsWith("[Detail]")).Count())
    End Sub

    <Fact>
    Public Sub TheDebitNoteReportShowsTheNoteOfTheDetailView()
        Dim note As RMISSystem.Module.tblRMISDebitNoteH = os.CreateObject(Of RMISSystem.Module.tblRMISDebitNoteH)()
        note.SerialNo = 8802 : note.Remarks = "Cheque returned"
        note.tblRMISCustomer = os.CreateObject(Of RMISSystem.Module.tblRMISCustomer)() : note.tblRMISCustomer.NativeName = "Sami"
        Dim line As RMISSystem.Module.tblRMISDebitNoteD = os.CreateObject(Of RMISSystem.Module.tblRMISDebitNoteD)()
        ' The line sets only crAmount; the print must show the same 9.00 as LocalcrAmount.
        line.tblRMISDebitNoteH = note : line.Descripton = "Bank charge" : line.crAmount = 9
        os.CommitChanges()
        Dim lines = Run(Show("tblRMISDebitNoteH_DetailView", note), "DebitNoteReport", Nothing)
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail] SerialNo: 8802") AndAlso l.Contains("NativeName: Sami"))
        Assert.Contains(lines, Function(l) l.Trim() = "[LineDetail] Descripton: Bank charge | crAmount: 9.00 | LocalcrAmount: 9.00")
        Assert.Equal(1, lines.Where(Function(l) l.StartsWith("[Detail]")).Count())
    End Sub

    ''' <summary>A request claiming the debts of a customer.</summary>
    Private Function Request(ByVal no As Integer, ByVal name As String) As RMISSystem.Module.tblRMISRequests
        Dim customer As RMISSystem.Module.tblRMISCustomer = Debtor(name)
        ' Each request gets a new debtor, so its claimed debts are that customer's two debts,
        ' found by the customer's Oid.
        Dim made As RMISSystem.Module.tblRMISRequests = os.CreateObject(Of RMISSystem.Module.tblRMISRequests)()
        made.RequestNo = no : made.Customer = customer : made.RequestDate = Date.Today
        For Each d As RMISSystem.Module.RMISDBDetail In os.GetObjects(Of RMISSystem.Module.RMISDBDetail)(CriteriaOperator.Parse("CustomerName = ?", customer.Oid))
            made.RMISDBDetails.Add(d)
        Next
        os.CommitChanges()
        Return made
    End Function

    <Fact>
    Public Sub TheRequestReportShowsTheRequestChosenInTheList()
        Dim chosen = Request(6601, "Tarek")
        Request(6602, "Yara")
        ' Two requests exist; only the one selected in the list may appear.
        Dim lines = Run(Show("tblRMISRequests_ListView", chosen), "RequestReport", Nothing)
        ' the chosen request alone, with the debts it claims
        Assert.Single(lines.Where(Function(l) l.StartsWith("[Detail]")), Function(l) l.Contains("RequestNo: 6601") AndAlso l.Contains("NativeName: Tarek"))
        Assert.Contains(lines, Function(l) l.Trim().StartsWith("[LineDetail]") AndAlso l.Contains("NativeName: Tarek water | TotalAmount: 30.00"))
    End Sub

    <Fact>
    Public Sub TheRequestsReportsListTheRequestsWithTheirDebts()
        Dim made = Request(6603, "Ziad")
        Dim window As WinWindow = Show("tblRMISRequests_DetailView", made)
        Dim action As DevExpress.ExpressApp.Actions.SingleChoiceAction = CType(window.VisibleActions().Single(Function(a) a.Id = "RequestReports"), DevExpress.ExpressApp.Actions.SingleChoiceAction)
        Dim all As New List(Of String)
        ' ToList copies the items before they run; each item's preview is closed, and its lines
        ' are kept after a marker with the caption.
        For Each item In action.Items.ToList()
            window.Execute(action, Sub() action.DoExecute(item))
            PreviewWindow.CloseAll()
            all.Add("##### " & item.Caption)
            all.AddRange(PreviewWindow.LastLines)
        Next
        window.Form.Close()
        ' each report lists the request with its debts (by invoice, by revenue, by revenue and sub revenue)
        Assert.Equal(3, all.Where(Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("RequestNo: 6603") AndAlso l.Contains("NativeName: Ziad")).Count())
        Assert.Equal(2, all.Where(Function(l) l.Trim().StartsWith("[LineDetail] NativeName: Ziad water | TotalAmount: 30.00")).Count())
    End Sub

    <Fact>
    Public Sub TheFundTransactionReportListsTheTransfersToTheFund()
        Dim transfer As RMISSystem.Module.RMISFundTransaction = os.CreateObject(Of RMISSystem.Module.RMISFundTransaction)()
        ' One transfer with RV 120 and RI 80.
        transfer.SerialNo = 9901 : transfer.RVAmount = 120 : transfer.RIAmount = 80
        os.CommitChanges()
        Dim lines = Run(Show("RMISFundTransaction_ListView", transfer), "FundTransactionAction", Nothing)
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("RVAmount: 120.00 | RIAmount: 80.00"))
    End Sub

    <Fact>
    Public Sub TheInvoiceReportShowsTheInvoiceChosenInTheList()
        Dim invoice As RMISSystem.Module.tblRMISRevenueInvoiceH = os.CreateObject(Of RMISSystem.Module.tblRMISRevenueInvoiceH)()
        invoice.AcceptingNo = 4401 : invoice.InvoiceDate = Date.Today : invoice.Remarks = "Shop licence"
        invoice.tblRMISCustomer = os.CreateObject(Of RMISSystem.Module.tblRMISCustomer)() : invoice.tblRMISCustomer.NativeName = "Wael"
        Dim line As RMISSystem.Module.tblRMISRevenueInvoiceD = os.CreateObject(Of RMISSystem.Module.tblRMISRevenueInvoiceD)()
        ' One line of 75, which the header must show as its TotalAmount.
        line.tblRMISRevenueInvoiceH = invoice : line.RevenueTotalAmount = 75
        os.CommitChanges()
        Dim lines = Run(Show("tblRMISRevenueInvoiceH_ListView", invoice), "PrintInvoice", Nothing)
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail] AcceptingNo: 4401") AndAlso l.Contains("NativeName: Wael | TotalAmount: 75.00"))
        Assert.Contains(lines, Function(l) l.Trim().StartsWith("[LineDetail] RevenueTotalAmount: 75.00"))
        Assert.Equal(1, lines.Where(Function(l) l.StartsWith("[Detail]")).Count())
    End Sub

    <Fact>
    Public Sub TheBatchReportListsTheChosenUsersReceiptVouchers()
        Dim voucher As RMISSystem.Module.RMISReceiptVoucherH = os.CreateObject(Of RMISSystem.Module.RMISReceiptVoucherH)()
        voucher.SerialNo = 3301 : voucher.ReceiptDate = Date.Today : voucher.Remarks = "Morning batch"
        os.CommitChanges()
        ' The fill Sub(p) Return is not Nothing, so the popup is still accepted, with its default
        ' values unchanged.
        Dim lines = Run(Show("RMISSystem.Module.RMISReceiptVoucherH_ListView", voucher), "Customer", Sub(p) Return)
        ' the logged-on user's vouchers (the parameters' default user)
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("ReceiptDate: " & Date.Today.ToString("dd/MM/yyyy")))
    End Sub
End Class

''' <summary>
''' HR's stored reports (the layouts its updater stores), opened from HR's report menus on the
''' views they serve, with a row of the view selected, over rows the program made.
''' </summary>
Public Class HrReportMenusTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture
    Private ReadOnly uow As UnitOfWork

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        ' uow is opened as in ReportTests; each test makes its own rows in it.
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
    End Sub

    ''' <summary>The choice (by its Data) of the menu on the main window's view of that id showing the object (selected in a list): what the report listed.</summary>
    Private Function Choose(ByVal viewId As String, ByVal selected As Object, ByVal actionId As String, ByVal data As Integer) As IList(Of String)
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim space As IObjectSpace = fixture.App.CreateObjectSpace()
        ' Ids ending in ListView show a list with the object selected; any other id is shown as a
        ' detail view of the object.
        If viewId.EndsWith("ListView") Then
            main.ShowView(fixture.App.CreateListView(viewId, fixture.App.CreateCollectionSource(space, selected.GetType(), viewId), True), Nothing)
            CType(main.View, ListView).SetSelection(New Object() {space.GetObject(selected)})
        Else
            main.ShowView(fixture.App.CreateDetailView(space, viewId, True, space.GetObject(selected)), Nothing)
        End If
        Dim action As SingleChoiceAction = CType(main.VisibleActions().Single(Function(a) a.Id = actionId), SingleChoiceAction)
        ' Single converts every item's Data with CInt, so all of the menu's items must carry whole
        ' numbers.
        main.Execute(action, Sub() action.DoExecute(action.Items.Single(Function(i) CInt(i.Data) = data)))
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheHrReportMenusOpenTheirStoredReportsOverTheProgramsRows()
        ' the salary run's trigger and the salary voucher's lines (HR's updater runs its scripts once and deletes them)
        For Each script In {"CalculateSalary.sql", "CreateVoucherDetail.sql"}
            uow.ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "HR", "src", "scripts", "Schema", script)))
        Next
        ' The bank is used by the first employee's salary and by the transfer voucher.
        Dim bank As New tblBank(uow) With {.BankNativeName = "Cairo Bank"}
        ' Fixed salaries of 3000 and 2000; only the first employee is paid through the bank.
        Dim rami As New HR.HrEmployee(uow) With {.CardNo = "351", .NativeName = "Rami", .SalaryType = HR.HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 3000, .Bank = bank, .BankAccount = "CB-351"}
        Dim salma As New HR.HrEmployee(uow) With {.CardNo = "352", .NativeName = "Salma", .SalaryType = HR.HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 2000}
        Dim kind As New HR.BonusesAndDeductionsKind(uow) With {.NativeName = "Bonus", .AllowanceType = HR.BonusesAndDeductionsKind.AllowanceTypeList.TotalPlus}
        Dim annual As New HR.VacationType(uow) With {.NativeName = "Annual"}
        ' The bonus kind and vacation type are committed before the rows that refer to them.
        uow.CommitChanges()
        Dim bonus As New HR.EmployeeBonusesAndDeductions(uow) With {.HrEmployee = rami, .BonusesAndDeductionsKind = kind, .DueDate = Date.Today, .Amount = 250}
        ' An approved loan of 1000 for the second employee, paid at 300 per instalment; the loans
        ' report must show that 300.
        Dim loan As New HR.EmployeeLoanH(uow) With {.HrEmployee = salma, .LoanAmount = 1000, .InstallmentAmount = 300, .LoanInstallmentDate = Date.Today, .Status = HR.EmployeeLoanH.LoanStatusList.Approved}
        ' A parent with no BirthDate set, so the family report prints Date's default value.
        Dim father As New HR.EmployeeChildren(uow) With {.HrEmployee = rami, .NativeName = "Omar", .Relation = HR.EmployeeChildren.RelationList.Parent}
        Dim retirement As New HR.RetirementFund(uow) With {.HrEmployee = salma, .SalaryMonth = 202612, .RetirementEmployeeShareValue = 70, .RetirementCompanyShareValue = 90}
        Dim saving As New HR.SavingFund(uow) With {.HrEmployee = rami, .SalaryMonth = 202612, .SavingFundEmployeeShareValue = 40, .SavingFundCompanyShareValue = 60, .Amount = 100}
        Dim balance As New HR.EmployeeVacationBalance(uow) With {.HrEmployee = rami, .EmployeeVacationType = annual, .VacationType = HR.EmployeeVacationBalance.VacationTypeList.AddedBalance, .DaysNo = 14}
        Dim allowance As New HR.EmployeeContinuousAllowance(uow) With {.HrEmployee = salma, .AllowanceValue = 45, .StartingDate = Date.Today}
        Dim plan As New HR.TempCreateEmployeePlan(uow) With {.StartDate = Date.Today, .EndDate = Date.Today}
        Dim day As New HR.EmployeePlan(uow) With {.Employee = salma, .WorkDate = Date.Today, .WorkingTable = New HR.WorkingTable(uow) With {.NativeName = "Morning"}}
        uow.CommitChanges()
        ' The salary run gets its own commit after the employees' rows; its items total 3000 +
        ' 2000 = 5000, the figure its item report's footer shows.
        Dim run As New HR.EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' The bank voucher uses the run's currency. Its line for the first employee must show
        ' 3,250.00 = salary 3000 + bonus 250.
        Dim voucher As New HR.Voucher(uow) With {.EmployeeSalaryH = run, .Bank = bank, .SalaryCurrency = run.Currency, .VoucherRecipient = HR.Voucher.VoucherRecipientList.Bank}
        uow.CommitChanges()

        ' the run's items by item (criteria: its month), the bonuses by kind, the loans' installments the run paid
        Assert.Contains("[GroupFooter] TotalLabel: المجموع | TransAmount: 5,000.00", Choose("CalculateSalary_EmployeeSalaryHeader_ListView", run, "SalaryReports", 37))
        ' The bonus of 250 is listed with the run's SalaryMonth.
        Assert.Contains("[Detail] NativeName: Rami | SalaryMonth: " & run.SalaryMonth & " | Amount: 250.00", Choose("HrEmployee_ListView_ForEmpBonusDeduct", rami, "BonusesAndDeductionReports", 16))
        ' Opened on the first employee's list, the loans report lists the other employee's
        ' instalment of 300.
        Assert.Contains(Choose("HrEmployee_ListView_ForEmpLoansForSupervisor", rami, "LoansReports", 29), Function(l) l.StartsWith("[Detail] NativeName: Salma") AndAlso l.EndsWith("PayAmount: 300.00"))
        ' the selected employee's family, vacation balance by type and retirement fund; all the allowances and the plan
        Assert.Equal({"[GroupHeader] EmployeeLabel: الموظف | NativeName: Rami", "[Detail] NativeName: Omar | Relation: Parent | BirthDate: 01/01/0001"}, Choose("HrEmployee_ListView_1", rami, "EmployeesReports", 71).Skip(2).Take(2))
        ' The vacation balance footer shows the 14 added days.
        Assert.Contains("[GroupFooter] TotalLabel: الرصيد | DaysNo: 14.00", Choose("EmployeeVacationBalance_HrEmployee_ListView", rami, "VacationReports", 86))
        ' 70 + 90 = 160, the employee's and the company's retirement shares.
        Assert.Contains("[ReportFooter] TotalLabel: المجموع | TotalAmount: 160.00", Choose("HrEmployee_ListView_ForRetirementFund", salma, "RetirementReports", 50))
        ' The saving fund row's amount of 100; its shares are 40 and 60.
        Assert.Contains("[ReportFooter] TotalLabel: المجموع | Amount: 100.00", Choose("HrEmployee_ListView_ForSavingFund", rami, "SavingFundReports", 78))
        ' The allowance of 45 belongs to the other employee, yet it appears with the first
        ' employee selected.
        Assert.Contains("[GroupFooter] TotalLabel: المجموع | AllowanceValue: 45.00", Choose("HrEmployee_ListView_ForAllowance", rami, "AllowanceReports", 76))
        ' The plan's day of the second employee is listed with its working table's name.
        Assert.Contains(Choose("CreateEmployeesPlan", plan, "Employee Plan Reports", 11), Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("NativeName: Morning"))
        ' the bank voucher's lines by bank
        Assert.Contains("[Detail] EmployeeId: 351 | EmployeeName: Rami | BankAccountNumber: CB-351 | PaidEmployeeSalary: 3,250.00", Choose("Voucher_ListView", voucher, "SalaryTransferReports", 1))
    End Sub
End Class
