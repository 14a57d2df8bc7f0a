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
    Private ReadOnly fixture As MainWindowFixture
    Private ReadOnly uow As UnitOfWork
    Private ReadOnly currency As tblCurrency
    Private ReadOnly fund As tblFund

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        currency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        fund = If(uow.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1")), New tblFund(uow) With {.SerialNo = 1, .NativeName = "Fund"})
        uow.CommitChanges()
    End Sub

    Private Function Account(ByVal no As Integer) As tblAccount
        ' an account takes the next serial number when it is saved (one at a time, as the user saves them): found by its name
        Dim found As tblAccount = uow.FindObject(Of tblAccount)(CriteriaOperator.Parse("NativeName = ?", "Account " & no))
        If found IsNot Nothing Then Return found
        found = New tblAccount(uow) With {.NativeName = "Account " & no}
        uow.CommitChanges()
        Return found
    End Function

    ''' <summary>A journal voucher of two lines (debit, credit), posted as ctrDocStatus posts it (its two stages).</summary>
    Private Function PostJournal(ByVal amount As Double, ByVal debit As tblAccount, ByVal debitRef As BasicDefinitionObject, ByVal credit As tblAccount, ByVal creditRef As BasicDefinitionObject) As tblJournalVoucherH
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Report test"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side}
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, debit, credit)
            l.tblAccountRef = If(side = tblJournalVoucherD.TransType.Debit, debitRef, creditRef)
            l.Amount = amount
        Next
        For i As Integer = 1 To 2
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(jv.Oid), New OperandValue("Journal"))
            uow.Reload(jv)
        Next
        Return jv
    End Function

    ''' <summary>A voucher taken through its workflow stages (PostGLDocs, as ctrDocStatus calls it) until it is numbered and posted.</summary>
    Private Sub Post(ByVal voucher As BaseObject, ByVal kind As String)
        For i As Integer = 1 To 6
            uow.CommitChanges()
            uow.ExecuteSproc("PostGLDocs", New OperandValue(voucher.Oid), New OperandValue(kind))
            uow.Reload(voucher)
            If CLng(voucher.GetMemberValue("SerialNo")) > 0 Then Exit Sub
        Next
    End Sub

    ''' <summary>The Reports list of the main window (the predefined reports and the stored V2 reports).</summary>
    Private Function ReportsList() As ListView
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As DevExpress.ExpressApp.SystemModule.ShowNavigationItemController = main.GetController(Of DevExpress.ExpressApp.SystemModule.ShowNavigationItemController)()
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
        Dim data As Object = lv.ObjectSpace.FindObject(GetType(ReportDataV2), CriteriaOperator.Parse("DisplayName = ?", displayName))
        Assert.NotNull(data)
        lv.SetSelection(New ArrayList From {data})
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim action As SimpleAction = CType(main.VisibleActions().Single(Function(a) a.Id = "ShowReportV2"), SimpleAction)
        Return Answering(answers, Sub() main.Execute(action, AddressOf action.DoExecute))
    End Function

    ''' <summary>Runs the step (which shows a report), answers the report's parameter window and returns what the preview listed.</summary>
    Private Shared Function Answering(ByVal answers As Dictionary(Of String, Object), ByVal [step] As Action) As IList(Of String)
        [step]()
        Dim form As System.Windows.Forms.Form = ParametersForm.Current
        Assert.NotNull(form)
        For Each given In answers
            Dim editors = form.Controls.Find(given.Key, True)
            Assert.True(editors.Length = 1, "no editor " & given.Key & " in " & form.Text)
            Answer(editors(0), given.Value)
        Next
        CType(form.Controls.Find("OkButton", True).Single(), System.Windows.Forms.Button).PerformClick()
        PreviewWindow.CloseAll()
        Return PreviewWindow.LastLines
    End Function

    Private Shared Sub Answer(ByVal editor As System.Windows.Forms.Control, ByVal value As Object)
        If TypeOf editor Is System.Windows.Forms.CheckedListBox Then
            ' a choice of several: the items of these texts ticked
            Dim list As System.Windows.Forms.CheckedListBox = CType(editor, System.Windows.Forms.CheckedListBox)
            For i As Integer = 0 To list.Items.Count - 1
                list.SetItemChecked(i, CStr(value).Split("|"c).Contains(list.Items(i).ToString()))
            Next
        ElseIf TypeOf editor Is System.Windows.Forms.ComboBox Then
            Dim combo As System.Windows.Forms.ComboBox = CType(editor, System.Windows.Forms.ComboBox)
            Dim items = combo.Items.Cast(Of Object)().ToList()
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
        If uow.FindObject(Of EstablishmentInfo)(Nothing) Is Nothing Then uow.Save(New EstablishmentInfo(uow) With {.NativeName = "Municipality of Example", .City = "Example City"})
        Dim box As New tblCashBox(uow) With {.SerialNo = 71, .NativeName = "Main till"}
        PostJournal(40, Account(1101), box, Account(4101), Nothing)
        PostJournal(15, Account(5101), Nothing, Account(1101), box)
        uow.CommitChanges()
        Dim lines As IList(Of String) = ShowReport("أرصدة الصناديق", New Dictionary(Of String, Object) From {
            {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"CashBoxAccount", "Main till"}})
        Assert.Contains(lines, Function(l) l.Contains("Main till") AndAlso l.Contains("25"))
        ' the header subreport shows the establishment
        Assert.Contains(lines, Function(l) l.Contains("NativeName: Municipality of Example"))
    End Sub

    Private Function Find(Of T)(ByVal criteria As String, ByVal make As Func(Of T)) As T
        Dim found As T = uow.FindObject(Of T)(CriteriaOperator.Parse(criteria))
        Return If(found IsNot Nothing, found, make())
    End Function

    <Fact>
    Public Sub TheBankBalanceReportShowsABankAccountsPostedBalance()
        Dim bank As tblBankAccount = Find("SerialNo = 72", Function() New tblBankAccount(uow) With {.SerialNo = 72, .NativeName = "Current account"})
        bank.tblBankSubAccCurrent = New tblBankSubAccCurrent(uow) With {.NativeName = "Current account - current"}
        PostJournal(300, Account(1102), bank.tblBankSubAccCurrent, Account(4102), Nothing)
        Dim lines = ShowReport("تقرير أرصدة البنوك بكافة العملات", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"BankAccount", "Current account"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1102 | Current account | 300.00"))
    End Sub

    <Fact>
    Public Sub TheBankBalanceOnPeriodReportShowsABankAccountsMovementsInThePeriod()
        Dim bank As tblBankAccount = Find("SerialNo = 73", Function() New tblBankAccount(uow) With {.SerialNo = 73, .NativeName = "Savings account"})
        bank.tblBankSubAccCurrent = New tblBankSubAccCurrent(uow) With {.NativeName = "Savings account - current"}
        PostJournal(120, Account(1102), bank.tblBankSubAccCurrent, Account(4102), Nothing)
        Dim lines = ShowReport("تقرير أرصدة البنوك خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"BankAccount", "Savings account"}})
        Assert.Contains(lines, Function(l) l.Contains("Savings account | Account 1102 | 120.00"))
    End Sub

    <Fact>
    Public Sub TheCashBoxBalanceOnPeriodReportShowsACashBoxsMovementsInThePeriod()
        Dim box As tblCashBox = Find("SerialNo = 74", Function() New tblCashBox(uow) With {.SerialNo = 74, .NativeName = "Petty cash"})
        PostJournal(60, Account(1101), box, Account(4101), Nothing)
        Dim lines = ShowReport("أرصدة الصناديق خلال فترة", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"CashBoxAccount", "Petty cash"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1101 | Petty cash | 60.00"))
    End Sub

    <Fact>
    Public Sub TheOtherSubAccountBalanceReportShowsASubAccountsPostedBalance()
        Dim other As tblOtherSubAccount = Find("SerialNo = 75", Function() New tblOtherSubAccount(uow) With {.SerialNo = 75, .NativeName = "Guarantees"})
        PostJournal(80, Account(1103), other, Account(4103), Nothing)
        Dim lines = ShowReport("أرصدة حسابات فرعية أخرى", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}, {"ShowAllAccounts", False}, {"OtherSubAccount", "Guarantees"}})
        Assert.Contains(lines, Function(l) l.Contains("Account 1103 | Guarantees | 80.00"))
    End Sub

    <Fact>
    Public Sub TheAccountBalanceReportShowsAnAccountsPostedBalance()
        PostJournal(45, Account(5201), Nothing, Account(1201), Nothing)
        Dim lines = ShowReport("أرصدة الحسابات", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.Contains("| Account 5201 | 45.00 | 45.00"))
        Assert.Contains(lines, Function(l) l.Contains("| Account 1201 | -45.00 | -45.00"))
    End Sub

    ''' <summary>A supplier of its own with a posted payable of this amount.</summary>
    Private Function Supplier(ByVal name As String, ByVal amount As Double) As tblSupplier
        Dim payables As tblAccount = Account(2301)
        Dim made As New tblSupplier(uow) With {.NativeName = name, .tblFund = fund, .tblAccount = payables}
        PostJournal(amount, Account(5301), Nothing, payables, made)
        Return made
    End Function

    <Fact>
    Public Sub TheSupplierBalanceReportShowsASuppliersPostedBalance()
        Supplier("Cement supplier", 90)
        Dim lines = ShowReport("أرصدة الموردين", New Dictionary(Of String, Object) From {{"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.Contains("Account 2301 | Cement supplier | -90.00 | -90.00"))
    End Sub

    <Fact>
    Public Sub TheSupplierBalanceOnPeriodReportShowsASuppliersMovementsAndBalance()
        Supplier("Paint supplier", 95)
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
        Dim lines = ShowReport("ميزان مراجعة الموازنات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"Level", "الحساب"}, {"Currency", currency.NativeName}})
        Assert.Contains(lines, Function(l) l.StartsWith("[GHAccount]") AndAlso l.Contains("Debit: 33.00") AndAlso l.Contains("AccountsNativeName: Account 5401"))
    End Sub

    <Fact>
    Public Sub TheAssetBalanceReportShowsTheAssetAccounts()
        Dim car As tblAsset = Find("AssetNativeName = 'Garbage truck'", Function() New tblAsset(uow) With {.SerialNo = 76, .AssetNativeName = "Garbage truck"})
        Dim obligation As New tblObligationsH(uow) With {.tblCurrency = currency, .CurrencyRate = 1, .tblSupplier = Find("NativeName = 'Truck dealer'", Function() New tblSupplier(uow) With {.NativeName = "Truck dealer", .tblFund = fund, .tblAccount = Account(2301)})}
        Dim line As New tblObligationsD(uow) With {.tblObligationsH = obligation, .tblAccount = Account(1501), .tblFund = fund, .tblAsset = car, .DrAmount = 70, .DrEQUAmount = 70}
        Post(obligation, "Obligation")
        Dim lines = ShowReport("أرصدة الأصول", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}})
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("LocalAmountBalance: 70 |") AndAlso l.Contains("AssetName: Garbage truck"))
        ' the footer totals the final balances
        Assert.Contains(lines, Function(l) l.StartsWith("[GroupFooter1]") AndAlso l.Contains("LocalAmountBalance: 70.00"))
    End Sub

    ''' <summary>A transport voucher of the car to the municipality, one line to the landfill, saved as the program saves it.</summary>
    Private Function Transport(ByVal car As tblAsset, ByVal municipality As tblSupplier, ByVal landFill As tblSector, ByVal quantity As Double, ByVal price As Double) As TransportVoucherH
        Dim voucher As New TransportVoucherH(uow) With {.Car = car, .Municipality = municipality, .DocDate = Date.Today}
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
        Dim lines = ShowReport("كشف سيارة للمكبات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today}, {"ToDate", Date.Today}, {"Car", "77  -  Tipper 7"}})
        ' the car's loads by day, per municipality and landfill
        Assert.Contains("North town / East landfill / Tipper 7", lines.Single(Function(l) l.Trim().StartsWith("DocDate |")))
        Assert.Contains(lines, Function(l) l.Trim() = Date.Today.ToString("yyyy-MM-dd") & " | 3")
    End Sub

    <Fact>
    Public Sub TheTransportVouchersReportTotalsTheTransportsByMunicipality()
        Dim car As tblAsset = Find("AssetNativeName = 'Tipper 8'", Function() New tblAsset(uow) With {.SerialNo = 78, .AssetNativeName = "Tipper 8"})
        Dim town As tblSupplier = Find("NativeName = 'South town'", Function() New tblSupplier(uow) With {.NativeName = "South town", .tblFund = fund, .tblAccount = Account(2301)})
        Dim site As tblSector = Find("NativeName = 'West landfill'", Function() New tblSector(uow) With {.NativeName = "West landfill"})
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
        Dim line As New FuelConsumptionD(uow) With {.FuelConsumption = fuel, .FuleType = diesel, .Quantity = 50, .Price = 2, .Amount = 100, .LineDate = Date.Today}
        uow.CommitChanges()
        Dim lines = ShowReport("تكلفة السيارات", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"Car", "Tipper 9"}})
        ' the fuel: quantity, the cost per unit and the amount
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("amount: 100.00 | cost: 2.00 | Quantity: 50.00 | itemName: Diesel"))
    End Sub

    <Fact>
    Public Sub TheProjectsVouchersReportListsAProjectsVouchersByFundAndAccount()
        Dim road As tblProject = Find("NativeName = 'Road paving'", Function() New tblProject(uow) With {.SerialNo = 81, .NativeName = "Road paving"})
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Asphalt"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side, .tblProject = road}
            l.tblAccount = If(side = tblJournalVoucherD.TransType.Debit, Account(5601), Account(1601))
            l.Amount = 55
        Next
        Post(jv, "Journal")
        Dim lines = ShowReport("سندات المشاريع", New Dictionary(Of String, Object) From {{"FromDate", Date.Today.AddDays(-1)}, {"ToDate", Date.Today.AddDays(1)}, {"FromProject", "81  -  Road paving"}})
        Dim debit As Integer = lines.IndexOf(lines.Single(Function(l) l.Contains("AccountsNativeName: Account 5601")))
        Assert.Contains("VoucherName: Journal Voucher", lines(debit + 1))
        Assert.Contains("Debit: 55.00 | Credit: 0.00 | Descript: Asphalt", lines(debit + 1))
        ' the account's total closes its group
        Assert.Equal("[GroupFooter] NetAmount: 55.00", lines(debit + 2))
    End Sub
End Class
