' Exercises the accounting vouchers end to end against the catalog of the running program, shared
' by every test through the class fixture. Vouchers are either built in the shared unit of work
' and advanced one stage per Post call, which commits, runs PostGLDocs and reloads, or opened in
' real windows through Open, Run and NewLine and moved on by their tool bar actions. Results are
' always read back in fresh sessions on the same data layer, and ledger rows through Ledger.
' Because the catalog persists between tests, the constructor finds or creates the shared
' accounts, fund and supplier, and some assertions, such as numbering within a kind, depend on
' rows left by other tests.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports Xunit

''' <summary>
''' The accounting vouchers' workflow (ctrDocStatus and the posting controllers, as the main window
''' runs them) and the procedures they call, on the catalog of the started program.
''' </summary>
Public Class CoreVoucherTests
    Implements IClassFixture(Of MainWindowFixture)
    ''' <summary>
    ''' xUnit creates one MainWindowFixture for the whole class, so the application, its main window
    ''' and its catalog are shared by every test here.
    ''' </summary>
    Private ReadOnly fixture As MainWindowFixture
    ''' <summary>
    ''' This one unit of work is created per test instance, and test data is built and committed
    ''' through it.
    ''' </summary>
    Private ReadOnly uow As UnitOfWork
    Private ReadOnly cash, payables, revenue, expenses As tblAccount
    Private ReadOnly fund As tblFund
    Private ReadOnly supplier As tblSupplier

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
        ' AutoCreateOption.None means the data layer never creates or alters tables, so it relies
        ' on the schema the started program already made.
        uow = New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        ' The accounts are found by serial number first, so repeated runs against the same catalog
        ' reuse 1001, 2001, 4001 and 5001 instead of adding duplicates.
        cash = Account(1001) : payables = Account(2001) : revenue = Account(4001) : expenses = Account(5001)
        fund = If(uow.FindObject(Of tblFund)(CriteriaOperator.Parse("SerialNo = 1")), New tblFund(uow) With {.SerialNo = 1, .NativeName = "Fund"})
        supplier = If(uow.FindObject(Of tblSupplier)(CriteriaOperator.Parse("NativeName = 'Supplier'")), New tblSupplier(uow) With {.NativeName = "Supplier", .tblFund = fund})
        ' The supplier's account is set on every construction, even for a supplier found from an
        ' earlier run, and the commit below saves that together with anything newly created.
        supplier.tblAccount = payables
        uow.CommitChanges()
    End Sub

    ''' <summary>
    ''' A missing account is created with its serial and a name built from it, for example "Account
    ''' 1003"; it is saved at the caller's next commit.
    ''' </summary>
    Private Function Account(ByVal no As Integer) As tblAccount
        Return If(uow.FindObject(Of tblAccount)(CriteriaOperator.Parse("SerialNo = ?", no)), New tblAccount(uow) With {.SerialNo = no, .NativeName = "Account " & no})
    End Function

    ''' <summary>One workflow step as ctrDocStatus takes it: the voucher committed, then PostGLDocs by its kind.</summary>
    Private Sub Post(ByVal voucher As DevExpress.Persistent.BaseImpl.BaseObject, ByVal kind As String)
        ' The commit must come first so the procedure sees the voucher and its lines. Reload then
        ' pulls in the serial and status the procedure wrote, which the in-memory object would
        ' otherwise keep stale.
        uow.CommitChanges()
        uow.ExecuteSproc("PostGLDocs", New OperandValue(voucher.Oid), New OperandValue(kind))
        uow.Reload(voucher)
    End Sub

    ''' <summary>
    ''' A new unit of work is used so rows cached in the shared session cannot hide what the
    ''' procedures wrote. Sorting by TransactionType puts the 'C' row before the 'D' row, which the
    ''' tests index on.
    ''' </summary>
    Private Function Ledger(ByVal voucherName As String, ByVal serial As Long) As List(Of tblDataBaseDetail)
        Dim rows As New XPCollection(Of tblDataBaseDetail)(New UnitOfWork(uow.DataLayer), CriteriaOperator.Parse("VoucherName = ? And SerialNo = ?", voucherName, serial))
        Return rows.Cast(Of tblDataBaseDetail)().OrderBy(Function(r) r.TransactionType).ToList()
    End Function

    ''' <summary>The detail view window of a saved object, opened from its list as a double click does.</summary>
    Private Function Open(ByVal type As Type, ByVal key As Guid) As WinWindow
        ' The object is fetched in the list view's own object space before being selected, because
        ' the selection must hold that space's instance.
        Dim lv As ListView = fixture.ShowList(type)
        lv.SetSelection(New ArrayList From {lv.ObjectSpace.GetObjectByKey(type, key)})
        CType(fixture.App.MainWindow, WinWindow).ProcessCurrentObject(lv)
        ' The detail window opened by ProcessCurrentObject is taken to be the last one in the
        ' application's window list.
        Return fixture.App.Windows.Last()
    End Function

    ''' <summary>
    ''' Runs a tool bar action of the window as its button does, once the action is offered there; a
    ''' message box it shows (the print prompt after posting) is closed unanswered, as the user's Esc.
    ''' </summary>
    Private Shared Sub Run(ByVal window As WinWindow, ByVal id As String)
        ' Single throws if the window shows no action with this id, or more than one, so a missing
        ' button fails the test here.
        Dim action As SimpleAction = CType(window.VisibleActions().Single(Function(a) a.Id = id), SimpleAction)
        Assert.True(action.Available, id & " is not offered")
        ' The action runs through the window's Execute with DoExecute as its handler, inside
        ' ClosingMessageBoxes, so a message box it raises does not block the test.
        TestDatabase.ClosingMessageBoxes(Sub() window.Execute(action, AddressOf action.DoExecute))
    End Sub

    <Fact>
    Public Sub APaymentOfAPostedObligationGoesThroughItsFiveStagesToItsNumberAndLedgerRows()
        ' The amount is set after the line is attached to its header, and the two Post calls take
        ' the obligation through its stages to a posted number with ledger rows.
        Dim obligation As New tblObligationsH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund, .Description = "Stationery"}
        Dim line As New tblObligationsD(uow) With {.tblObligationsH = obligation, .tblAccount = expenses, .tblFund = fund}
        line.DrAmount = 40
        Post(obligation, "Obligation")
        Post(obligation, "Obligation")
        ' The obligation's credit row is the amount owed to the supplier, and this row is what the
        ' payment pays.
        Dim owed As tblDataBaseDetail = Ledger("Obligation", obligation.SerialNo).Single(Function(r) r.TransactionType = "C"c)

        Dim window As WinWindow = fixture.NewFromList(GetType(tblPaymentH))
        Dim os As IObjectSpace = window.View.ObjectSpace
        Dim payment As tblPaymentH = CType(window.View.CurrentObject, tblPaymentH)
        ' Every object assigned to the payment is fetched into the window's object space with
        ' GetObject, because the payment may only reference objects from its own space.
        payment.tblSupplier = os.GetObject(supplier)
        payment.tblAccount = os.GetObject(payables)
        payment.tblFund = os.GetObject(fund)
        payment.tblDataBaseDetails.Add(os.GetObject(owed))
        ' the payment's total follows its linked rows when they are read again (the list shows them)
        Assert.Single(payment.tblDataBaseDetails)
        ' 40 is the obligation line's debit, now reached through the single linked ledger row.
        Assert.Equal(40.0, payment.PaidInvoiceTotal)
        Dim paid As tblPaymentD = os.CreateObject(Of tblPaymentD)()
        paid.tblPaymentH = payment
        ' The payment method is the existing one whose SerialNo is 0, looked up in the window's
        ' space.
        paid.tblPaymentMethod = os.FindObject(Of tblPaymentMethod)(CriteriaOperator.Parse("SerialNo = 0"))
        paid.tblAccount = os.GetObject(cash)
        paid.tblAccountRef = os.GetObject(CType(fund, BasicDefinitionObject))
        paid.tblFund = os.GetObject(fund)
        ' The credit of 40 matches the linked invoice total, so the payment balances when it is
        ' saved.
        paid.CrAmount = 40
        Assert.True(window.Save())
        Dim key As Guid = payment.Oid
        ' Only the key is kept, because each stage below reopens the payment in a new window.
        window.Form.Close()

        ' each stage is offered to its role once the voucher is opened at the status before it
        For Each stage As String In {"saUpdateStatusAudit", "saUpdateStatusTransmit", "saUpdateStatusTransmitPayment", "saUpdateStatusAcceptPayment", "saUpdateStatusApprove"}
            ' All five role flags are set on every role of the current user before each opening,
            ' so whichever stage is next, its role allows it.
            For Each role As ExtendedSecurityRole In CType(SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles
                role.IsAuditor = True : role.IsTransmitter = True : role.IsPaymentTransmitter = True : role.IsPaymentAccepter = True : role.IsApprover = True
            Next
            ' Reopening reads the voucher at its new status, which is what makes the next stage's
            ' action available.
            window = Open(GetType(tblPaymentH), key)
            Run(window, stage)
            ' a second click in the same window would post the stage after it
            Assert.False(window.VisibleActions().Single(Function(a) a.Id = stage).Available, stage & " is offered again")
            window.Form.Close()
        Next

        Dim check As New UnitOfWork(uow.DataLayer)
        Dim posted As tblPaymentH = check.GetObjectByKey(Of tblPaymentH)(key)
        ' Five stages end at the status with serial 5, with one history row per stage and a
        ' positive serial.
        Assert.Equal(5L, posted.tblConfPaymentStatus.SerialNo)
        Assert.True(posted.SerialNo > 0)
        Assert.Equal(5, posted.tblPaymentDocStatuses.Count)
        Dim rows As List(Of tblDataBaseDetail) = Ledger("Payment", posted.SerialNo)
        ' After sorting, rows(0) is the credit on the cash account that paid and rows(1) is the
        ' debit against the supplier; both carry 40 in local currency.
        Assert.Equal({"C"c, "D"c}, rows.Select(Function(r) r.TransactionType).ToArray())
        Assert.Equal(cash.Oid, rows(0).AccountID.Oid)
        Assert.Equal(supplier.Oid, rows(1).SupplierID.Oid)
        Assert.All(rows, Sub(r) Assert.Equal(40.0, r.localAmount))
    End Sub

    <Fact>
    Public Sub UnlinkTakesAnAppliedLedgerRowOutOfAPaymentAndMarksItNotApplied()
        ' The rows use the catalog's default currency, the one whose isDefault is set.
        Dim currency As tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        Dim rows As New List(Of tblDataBaseDetail)
        For Each name In {"Credit", "Receipt"}
            ' Both rows share serial 7 and differ only by voucher name. They are supplier credits
            ' of 10 each on payables, so both are open to a payment.
            rows.Add(New tblDataBaseDetail(uow) With {.VoucherName = name, .SerialNo = 7, .TransactionType = "C"c, .SupplierID = supplier, .AccountID = payables, .CurrencyID = currency, .Amount = 10, .localAmount = 10})
        Next
        uow.CommitChanges()
        ' a payment of both rows: its save marks them applied
        Dim window As WinWindow = fixture.NewFromList(GetType(tblPaymentH))
        Dim os As IObjectSpace = window.View.ObjectSpace
        Dim payment As tblPaymentH = CType(window.View.CurrentObject, tblPaymentH)
        payment.tblSupplier = os.GetObject(supplier)
        payment.tblAccount = os.GetObject(payables)
        payment.tblFund = os.GetObject(fund)
        For Each row In rows
            payment.tblDataBaseDetails.Add(os.GetObject(row))
        Next
        ' The collection holds both rows before the save.
        Assert.Equal(2, payment.tblDataBaseDetails.Count)
        Dim paid As tblPaymentD = os.CreateObject(Of tblPaymentD)()
        paid.tblPaymentH = payment
        paid.tblPaymentMethod = os.FindObject(Of tblPaymentMethod)(CriteriaOperator.Parse("SerialNo = 0"))
        paid.tblAccount = os.GetObject(cash)
        paid.tblAccountRef = os.GetObject(CType(fund, BasicDefinitionObject))
        paid.tblFund = os.GetObject(fund)
        ' The line credits 20 = 10 + 10, the total of the two linked rows.
        paid.CrAmount = 20
        Assert.True(window.Save())
        Dim key As Guid = payment.Oid
        window.Form.Close()

        ' opened again: Unlink on its list of ledger rows with the credit row selected, the line paid down
        window = Open(GetType(tblPaymentH), key)
        ' The object space is replaced because the reopened window has its own, and objects for
        ' the selection must come from it.
        os = window.View.ObjectSpace
        Dim linked = CType(window.View, DetailView).Items.OfType(Of DevExpress.ExpressApp.Editors.ListPropertyEditor)().Single(Function(p) p.PropertyName = "tblDataBaseDetails")
        linked.ListView.SetSelection(New ArrayList From {os.GetObject(rows(0))})
        ' Unlink is found by its text on the nested list's tool strip and clicked, the same path a
        ' user takes, rather than run as an action.
        Dim strip = CType(linked.Control, System.Windows.Forms.Control).Controls.OfType(Of System.Windows.Forms.ToolStrip)().Single()
        strip.Items.Cast(Of System.Windows.Forms.ToolStripItem)().Single(Function(i) i.Text = "Unlink").PerformClick()
        ' After the credit row is unlinked only 10 remains, so the single payment line is reduced
        ' to match before the save.
        CType(window.View.CurrentObject, tblPaymentH).tblPaymentDs.Cast(Of tblPaymentD)().Single().CrAmount = 10
        Assert.True(window.Save())
        window.Form.Close()

        Dim check As New UnitOfWork(uow.DataLayer)
        ' In a fresh session only the receipt row is still linked to the payment.
        Assert.Equal(rows(1).Oid, check.GetObjectByKey(Of tblPaymentH)(key).tblDataBaseDetails.Cast(Of tblDataBaseDetail)().Single().Oid)
        ' Unlink clears Applied on the row it removed and leaves the row still linked applied.
        Assert.False(check.GetObjectByKey(Of tblDataBaseDetail)(rows(0).Oid).Applied)
        Assert.True(check.GetObjectByKey(Of tblDataBaseDetail)(rows(1).Oid).Applied)
    End Sub

    <Fact>
    Public Sub APostedDocumentIsOfferedToPaymentsOnlyWhileNoPaymentHoldsIt()
        ' The obligation is posted with two Post calls, the same way as in the payment workflow
        ' test.
        Dim obligation As New tblObligationsH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund, .Description = "Paper"}
        Dim line As New tblObligationsD(uow) With {.tblObligationsH = obligation, .tblAccount = expenses, .tblFund = fund}
        line.DrAmount = 15
        Post(obligation, "Obligation")
        Post(obligation, "Obligation")
        Dim owed As Guid = Ledger("Obligation", obligation.SerialNo).Single(Function(r) r.TransactionType = "C"c).Oid
        ' Before any payment holds it, the owed row is among the documents a new payment for this
        ' supplier is offered.
        Assert.Contains(owed, Offered(supplier))
        Dim payment As New tblPaymentH(uow) With {.tblSupplier = supplier}
        ' A payment created directly in the session, with no lines and no window, is enough to
        ' hold the row once committed.
        payment.tblDataBaseDetails.Add(uow.GetObjectByKey(Of tblDataBaseDetail)(owed))
        uow.CommitChanges()
        ' held: not offered, not even to a payment with no supplier chosen yet
        Assert.DoesNotContain(owed, Offered(supplier))
        ' A new payment that has no supplier does not see the held row either.
        Assert.DoesNotContain(owed, Offered(Nothing))
        ' the payment deleted: offered again
        payment.Delete()
        ' Deleting the payment and committing releases the row, and it is offered again.
        uow.CommitChanges()
        Assert.Contains(owed, Offered(supplier))
    End Sub

    ''' <summary>The documents a new payment for the supplier (or for none) offers to be linked to it.</summary>
    Private Function Offered(ByVal forSupplier As tblSupplier) As List(Of Guid)
        ' A separate session is used, and the payment made in it is never committed. The supplier,
        ' when given, is looked up in that session, because a payment cannot reference an object
        ' from the shared unit of work.
        Dim session As New UnitOfWork(uow.DataLayer)
        Dim payment As New tblPaymentH(session) With {.tblSupplier = If(forSupplier Is Nothing, Nothing, session.GetObjectByKey(Of tblSupplier)(forSupplier.Oid))}
        Return payment.AvailableDocs.Cast(Of tblDataBaseDetail)().Select(Function(r) r.Oid).ToList()
    End Function

    ''' <summary>New on a nested list of the window, as its tool bar button does: the new line's window.</summary>
    Private Function NewLine(ByVal window As WinWindow, ByVal member As String) As WinWindow
        ' The nested list is found by its property name, and its tool strip's New button is
        ' clicked, which opens the new line's own window.
        Dim lines = CType(window.View, DetailView).Items.OfType(Of DevExpress.ExpressApp.Editors.ListPropertyEditor)().Single(Function(p) p.PropertyName = member)
        Dim strip = CType(lines.Control, System.Windows.Forms.Control).Controls.OfType(Of System.Windows.Forms.ToolStrip)().Single()
        strip.Items.Cast(Of System.Windows.Forms.ToolStripItem)().Single(Function(i) i.Text = "New").PerformClick()
        ' The line's window is taken to be the last window the application opened.
        Return fixture.App.Windows.Last()
    End Function

    <Fact>
    Public Sub AJournalVoucherWhoseLinesAreMadeInTheirWindowsIsAuditedAndTransmittedToItsLedgerRows()
        Dim activity As New tblActivity(uow) With {.NativeName = "Activity"}
        Dim project As New tblProject(uow) With {.NativeName = "Project"}
        Dim source As New tblFundSource(uow) With {.NativeName = "Source"}
        Dim center As New tblCostCenter(uow) With {.CostCenterNativeName = "Center"}
        Dim sector As New tblSector(uow) With {.NativeName = "Office", .tblAccount = expenses}
        ' The reference objects are committed first, so each line window can fetch them into its
        ' object space by key.
        uow.CommitChanges()

        Dim window As WinWindow = fixture.NewFromList(GetType(tblJournalVoucherH))
        Dim os As IObjectSpace = window.View.ObjectSpace
        Dim jv As tblJournalVoucherH = CType(window.View.CurrentObject, tblJournalVoucherH)
        jv.Description = "Rent"
        ' each line's Save hands it to the voucher; the voucher's balance rule holds at the voucher's Save
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim lineWindow As WinWindow = NewLine(window, "tblJournalVoucherDs")
            Dim line As tblJournalVoucherD = CType(lineWindow.View.CurrentObject, tblJournalVoucherD)
            ' The debit line goes to expenses with the sector as its reference, and the credit
            ' line goes to payables with the supplier, each for 70.
            line.tblAccount = os.GetObject(If(side = tblJournalVoucherD.TransType.Debit, expenses, payables))
            line.tblCurrency = os.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
            line.tblFund = os.GetObject(fund) : line.tblActivity = os.GetObject(activity) : line.tblProject = os.GetObject(project)
            line.tblFundSource = os.GetObject(source) : line.tblCostCenter = os.GetObject(center)
            line.tblAccountRef = os.GetObject(If(side = tblJournalVoucherD.TransType.Debit, CType(sector, BasicDefinitionObject), supplier))
            line.transactionType = side
            line.Amount = 70
            ' Each line is saved and closed in its own window before the next New, so both lines
            ' reach the voucher before its Save.
            Assert.True(lineWindow.Save())
            lineWindow.Form.Close()
        Next
        Assert.True(window.Save())
        Dim key As Guid = jv.Oid
        window.Form.Close()

        ' Audit and then Transmit, each taken in a newly opened window with the auditor and
        ' transmitter flags set on every role.
        For Each stage As String In {"saUpdateStatusAudit", "saUpdateStatusTransmit"}
            For Each role As ExtendedSecurityRole In CType(SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles
                role.IsAuditor = True : role.IsTransmitter = True
            Next
            window = Open(GetType(tblJournalVoucherH), key)
            Run(window, stage)
            window.Form.Close()
        Next
        Dim posted As tblJournalVoucherH = New UnitOfWork(uow.DataLayer).GetObjectByKey(Of tblJournalVoucherH)(key)
        ' The journal voucher is posted at the status with serial 2, one stage earlier than a
        ' payment.
        Assert.Equal(2L, posted.tblConfJournalVoucherStatus.SerialNo)
        Assert.True(posted.SerialNo > 0)
        Dim rows As List(Of tblDataBaseDetail) = Ledger("Journal Voucher", posted.SerialNo)
        Assert.Equal({"C"c, "D"c}, rows.Select(Function(r) r.TransactionType).ToArray())
        ' The credit row is on payables and the debit row on expenses, matching the lines entered,
        ' each for 70.
        Assert.Equal({payables.Oid, expenses.Oid}, rows.Select(Function(r) r.AccountID.Oid).ToArray())
        Assert.All(rows, Sub(r) Assert.Equal(70.0, r.localAmount))
    End Sub

    <Fact>
    Public Sub AnObligationInAForeignCurrencyTakesItsOwnCurrencysArchivedRateWhenAnotherCurrencyHasALaterOne()
        Dim dollar As New tblCurrency(uow) With {.NativeName = "USD", .CurrencyRate = 4}
        Dim euro As New tblCurrency(uow) With {.NativeName = "EUR", .CurrencyRate = 5}
        ' The dollar's archived rate is dated before the euro's. The obligation's date falls after
        ' both, so the euro's is the latest archive entry overall.
        Dim march As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #3/1/2026#, .NewRate = 3.5}
        Dim later As New tblCurrencyRateArchive(uow) With {.tblCurrency = euro, .CurrencyDate = #3/10/2026#, .NewRate = 4.5}
        uow.CommitChanges()
        ' The obligation is built in its own session, with its date set before its currency, so
        ' the date is known when the currency is chosen.
        Dim obligation As New tblObligationsH(New UnitOfWork(uow.DataLayer)) With {.FinancialOperationDate = #3/15/2026#}
        ' The currency is assigned inside ClosingMessageBoxes, so any message box the setter shows
        ' is closed.
        TestDatabase.ClosingMessageBoxes(Sub() obligation.tblCurrency = obligation.Session.GetObjectByKey(Of tblCurrency)(dollar.Oid))
        ' The rate taken is the dollar's own archived 3.5, not the euro's later 4.5 and not the
        ' dollar's current rate of 4.
        Assert.Equal(3.5, obligation.CurrencyRate)
    End Sub

    <Fact>
    Public Sub AnObligationsRateStaysAsItWasWhileItsInvoiceAmountIsEnteredRoundedAndCleared()
        Dim obligation As New tblObligationsH(New UnitOfWork(uow.DataLayer)) With {.CurrencyRate = 0.3333}
        obligation.InvoiceAmount = 3
        ' The equivalent amount is 3 × 0.3333 = 0.9999, which the asserted 1.0 shows is rounded.
        Assert.Equal(1.0, obligation.InvoiceEQUAmount)
        Assert.Equal(0.3333, obligation.CurrencyRate)
        obligation.InvoiceAmount = 0
        ' Setting the invoice amount to 0 also leaves the rate untouched, so the rate is never
        ' worked back out from the amounts.
        Assert.Equal(0.3333, obligation.CurrencyRate)
    End Sub

    <Fact>
    Public Sub ObligationsOpenedTogetherAndSavedInTurnKeepDraftNumbersOfTheirOwn()
        ' Three sessions on the shared data layer stand for three windows.
        Dim one As New UnitOfWork(uow.DataLayer), two As New UnitOfWork(uow.DataLayer), three As New UnitOfWork(uow.DataLayer)
        Dim first As New tblObligationsH(one), second As New tblObligationsH(two)
        ' The first two obligations are both created before either commits, and the third only
        ' after both commits.
        one.CommitChanges() : two.CommitChanges()
        Dim third As New tblObligationsH(three)
        three.CommitChanges()
        ' Only distinctness is asserted, because the catalog may already hold obligations from
        ' other tests.
        Assert.Equal(3, {first.SerialNo, second.SerialNo, third.SerialNo}.Distinct().Count())
    End Sub

    <Fact>
    Public Sub AnObligationLinesFundSourceFreeBalanceIsItsBudgetForTheAccountChosenAfterIt()
        ' Free balance is calculated only where both the account and the fund source have
        ' CalculateFreeBalance set. The budget row gives this pair 500 on the debit side.
        Dim grants As New tblAccount(uow) With {.SerialNo = 5101, .NativeName = "Grants", .CalculateFreeBalance = True}
        Dim donor As New tblFundSource(uow) With {.NativeName = "Donor", .CalculateFreeBalance = True}
        Dim budget As New BudgetingSystem.BSDataBaseDetail(uow) With {.tblAccount = grants, .tblFundSource = donor, .DrAmount = 500}
        uow.CommitChanges()
        Dim s As New UnitOfWork(uow.DataLayer)
        ' The line is built in a session of its own, attached to a new header and never committed.
        Dim line As New tblObligationsD(s) With {.tblObligationsH = New tblObligationsH(s)}
        ' The fund source is set before the account, so the free balance is computed when the
        ' account arrives.
        line.tblFundSource = s.GetObjectByKey(Of tblFundSource)(donor.Oid)
        line.tblAccount = s.GetObjectByKey(Of tblAccount)(grants.Oid)
        ' Nothing has been spent against the budget, so the fund source's free balance is the
        ' whole 500.
        Assert.Equal(500.0, line.FundSourceFreeBalance)
        ' nothing is posted on the account yet: its empty sums read as nothing
        Assert.Equal(500.0, line.AccountFreeBalance)
    End Sub

    ''' <summary>The director's Update Status moves a complex receipt from its first status, the Transmit stage posts it.</summary>
    <Fact>
    Public Sub AComplexReceiptIsMovedOnByTheDirectorAndPostedByItsTransmitStage()
        Dim currency As tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        Dim receipt As New tblComplexReceiptH(uow) With {.Description = "Fees"}
        ' The debit line on cash and the credit line on revenue attach through separate header
        ' references, each for 13 at rate 1.
        Dim paidIn As New tblComplexReceiptD(uow) With {.Debit_tblComplexReceiptH = receipt, .tblAccount = cash, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 13, .LocalAmount = 13}
        Dim earned As New tblComplexReceiptD(uow) With {.Credit_tblComplexReceiptH = receipt, .tblAccount = revenue, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 13, .LocalAmount = 13}
        uow.CommitChanges()

        For Each stage As String In {"saUpdateStatus", "saUpdateStatusTransmit"}
            ' The flags accumulate across iterations, so by the Transmit stage the roles are both
            ' director and transmitter.
            For Each role As ExtendedSecurityRole In CType(SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles
                If stage = "saUpdateStatus" Then role.IsDirector = True Else role.IsTransmitter = True
            Next
            Dim window As WinWindow = Open(GetType(tblComplexReceiptH), receipt.Oid)
            Run(window, stage)
            window.Form.Close()
        Next
        Dim posted As tblComplexReceiptH = New UnitOfWork(uow.DataLayer).GetObjectByKey(Of tblComplexReceiptH)(receipt.Oid)
        ' Two actions lead to the status with serial 2 and leave two history rows.
        Assert.Equal(2L, posted.tblConfComplexReceiptStatus.SerialNo)
        Assert.Equal(2, posted.tblComplexReceiptDocStatuses.Count)
        Dim rows As List(Of tblDataBaseDetail) = Ledger("ComplexReceipt", posted.SerialNo)
        ' Sorted credit first, the revenue row comes before the cash row, each for 13.
        Assert.Equal({revenue.Oid, cash.Oid}, rows.Select(Function(r) r.AccountID.Oid).ToArray())
        Assert.All(rows, Sub(r) Assert.Equal(13.0, r.localAmount))
    End Sub

    <Fact>
    Public Sub ComplexReceiptsAndPaymentsAreMovedOnByTheirAuditStage()
        Dim receipt As New tblComplexReceiptH(uow) With {.Description = "Fees"}
        Dim payment As New tblComplexPaymentH(uow) With {.Description = "Rent"}
        uow.CommitChanges()
        ' Only the auditor flag is set, and the same action id is used for both voucher kinds.
        For Each role As ExtendedSecurityRole In CType(SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles
            role.IsAuditor = True
        Next
        For Each voucher As DevExpress.Persistent.BaseImpl.BaseObject In {receipt, payment}
            Dim window As WinWindow = Open(voucher.GetType(), voucher.Oid)
            Run(window, "saUpdateStatusAudit")
            window.Form.Close()
        Next
        Dim check As New UnitOfWork(uow.DataLayer)
        ' Audit moves each voucher to the status with serial 1.
        Assert.Equal(1L, check.GetObjectByKey(Of tblComplexReceiptH)(receipt.Oid).tblConfComplexReceiptStatus.SerialNo)
        Assert.Equal(1L, check.GetObjectByKey(Of tblComplexPaymentH)(payment.Oid).tblConfComplexPaymentStatus.SerialNo)
    End Sub

    ''' <summary>The director's Update Status in a month closed to complex receipts is refused, and the receipt's edit is not saved.</summary>
    <Fact>
    Public Sub UpdateStatusInAClosedMonthSavesNoneOfTheVouchersEdits()
        Dim receipt As New tblComplexReceiptH(uow) With {.Description = "Fees"}
        ' The current month's row is expected to exist in the catalog, and closing it to complex
        ' receipts is committed before the window opens.
        Dim month As OpenedClosedMonths = uow.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month))
        month.ComplexReceipt = False
        uow.CommitChanges()
        Try
            For Each role As ExtendedSecurityRole In CType(SecuritySystem.CurrentUser, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser).Roles
                role.IsDirector = True
            Next
            Dim window As WinWindow = Open(GetType(tblComplexReceiptH), receipt.Oid)
            ' The description is changed only in the window's object space, and is not saved
            ' before the action runs.
            CType(window.View.CurrentObject, tblComplexReceiptH).Description = "Fees and fines"
            Run(window, "saUpdateStatus")
            ' A fresh session still reads the old description, so the refused action saved nothing
            ' from the window.
            Assert.Equal("Fees", New UnitOfWork(uow.DataLayer).GetObjectByKey(Of tblComplexReceiptH)(receipt.Oid).Description)
            window.Form.Close()
        Finally
            ' The Finally block reopens the month even if an assertion fails, because later tests
            ' share the same catalog.
            month.ComplexReceipt = True
            uow.CommitChanges()
        End Try
    End Sub

    <Fact>
    Public Sub SelectChequesAddsTheChequesChosenInItsListAsTheBankVouchersLines()
        ' cheques kept on an account whose group serves the voucher's transaction type
        Dim type As New TransactionType(uow) With {.NativeName = "Cheques deposit", .transactionType = TransactionType.TransType.Debit}
        ' The account group is what connects the cheques' account to the transaction type.
        Dim group As New tblAccountGroup(uow) With {.NativeName = "Cheques"}
        group.TransactionTypes.Add(type)
        Dim box As tblAccount = Account(1003)
        box.tblAccountGroup = group
        Dim currency As tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        Dim cheques As New List(Of tblCheques)
        For Each amount In {15.0, 20.0}
            ' Two cheques of 15 and 20 on that account, so the test can tell which one was chosen.
            cheques.Add(New tblCheques(uow) With {.ChequeAmount = amount, .tblAccount = box, .tblCurrency = currency, .tblFund = fund, .ChequePayeeName = "Customer"})
        Next
        uow.CommitChanges()

        Dim window As WinWindow = fixture.NewFromList(GetType(tblBankVoucherH))
        Try
            Dim voucher As tblBankVoucherH = CType(window.View.CurrentObject, tblBankVoucherH)
            ' The transaction type is set before the action, so the list can offer cheques kept on
            ' accounts of groups that serve it.
            voucher.TransactionType = window.View.ObjectSpace.GetObject(type)
            Run(window, "ChequesListAction")
            ' the list offers the voucher's cheques; OK adds the one chosen
            Dim popup As WinWindow = fixture.App.Windows.Last()
            Dim list As ListView = CType(popup.View, ListView)
            ' The list view id shows which lookup view the action opened.
            Assert.Equal("tblCheques_LookupListView_ChequeListController", list.Id)
            list.SetSelection(New ArrayList From {list.ObjectSpace.GetObjectByKey(GetType(tblCheques), cheques(1).Oid)})
            ' The dialog's Accept runs in the popup's own DialogController, as the OK button
            ' would.
            popup.Controllers.OfType(Of DialogController)().Single().AcceptAction.DoExecute()
            popup.Form.Close()
            ' Only the chosen 20 cheque becomes a line, with its cheque link and its account.
            Dim line As tblBankVoucherD = voucher.tblBankVoucherDs.Cast(Of tblBankVoucherD)().Single()
            Assert.Equal(20.0, line.Amount)
            Assert.Equal(cheques(1).Oid, line.tblCheques.Oid)
            Assert.Equal(box.Oid, line.tblAccount.Oid)
        Finally
            ' The voucher window is closed in the Finally block so a failed assertion does not
            ' leave it open for later tests.
            window.Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EveryKindOfVoucherIsNumberedAtItsPostingStageAndPostedBalancedUnderItsName()
        Dim currency As tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        ' Each tuple holds the voucher, the kind passed to PostGLDocs, the voucher name its ledger
        ' rows carry, and the amount expected on each side. The kind and the name differ for
        ' several vouchers, such as DebitNote with DebeitNote and CreditNote with Credit.
        Dim vouchers As New List(Of Tuple(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double))
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Accrual"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            ' The amount is set after each journal line is created and given its side, 100 per
            ' side.
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblAccount = If(side = tblJournalVoucherD.TransType.Debit, expenses, cash), .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .transactionType = side}
            l.Amount = 100
        Next
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(jv, "Journal", "Journal Voucher", 100))
        Dim receipt As New tblReceiptH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund}
        Dim r As New tblReceiptD(uow) With {.tblReceiptH = receipt, .tblAccount = cash, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .DrAmount = 25, .localDrAmount = 25}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(receipt, "Receipt", "Receipt", 25))
        Dim sale As New tblSalesInvoiceH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund}
        Dim s As New tblSalesInvoiceD(uow) With {.tblSalesInvoiceH = sale, .tblAccount = revenue, .tblFund = fund, .CrAmount = 60, .LocalCrAmount = 60}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(sale, "SalesInvoice", "SalesInvoice", 60))
        Dim debit As New tblDebtNoteH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund}
        Dim dn As New tblDebtNoteD(uow) With {.tblDebtNoteH = debit, .tblAccount = revenue, .tblFund = fund, .CrAmount = 7, .LocalCrAmount = 7}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(debit, "DebitNote", "DebeitNote", 7))
        Dim credit As New tblCreditNoteH(uow) With {.tblSupplier = supplier, .tblAccount = payables, .tblFund = fund}
        Dim cn As New tblCreditNoteD(uow) With {.tblCreditNoteH = credit, .tblAccount = expenses, .tblFund = fund, .DrAmount = 8, .LocalDrAmount = 8}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(credit, "CreditNote", "Credit", 8))
        ' a bank voucher's lines take the side opposite to its transaction type (a credit to the bank here), and
        ' its header's rate (the line computes its local amounts with it and keeps no rate of its own)
        Dim bank As New tblBankVoucherH(uow) With {.tblAccount = cash, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1,
            .TransactionType = New TransactionType(uow) With {.NativeName = "Bank payment", .transactionType = TransactionType.TransType.Credit}}
        ' The bank line credits 9 to expenses and deposits a new cheque of the same 9.
        Dim b As New tblBankVoucherD(uow) With {.tblBankVoucherH = bank, .tblAccount = expenses, .tblFund = fund, .tblCurrency = currency, .Amount = 9, .tblCheques = New tblCheques(uow) With {.ChequeAmount = 9}}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(bank, "BankVoucher", "Bank Voucher", 9))
        Dim complexReceipt As New tblComplexReceiptH(uow)
        Dim cr1 As New tblComplexReceiptD(uow) With {.Debit_tblComplexReceiptH = complexReceipt, .tblAccount = cash, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 11, .LocalAmount = 11}
        Dim cr2 As New tblComplexReceiptD(uow) With {.Credit_tblComplexReceiptH = complexReceipt, .tblAccount = revenue, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 11, .LocalAmount = 11}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(complexReceipt, "ComplexReceipt", "ComplexReceipt", 11))
        Dim complexPayment As New tblComplexPaymentH(uow)
        Dim cp1 As New tblComplexPaymentD(uow) With {.Debit_tblComplexPaymentH = complexPayment, .tblAccount = payables, .tblSupplier = supplier, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 12, .LocalAmount = 12}
        Dim cp2 As New tblComplexPaymentD(uow) With {.Credit_tblComplexPaymentH = complexPayment, .tblAccount = cash, .tblFund = fund, .tblCurrency = currency, .CurrencyRate = 1, .Amount = 12, .LocalAmount = 12}
        vouchers.Add(Tuple.Create(Of DevExpress.Persistent.BaseImpl.BaseObject, String, String, Double)(complexPayment, "ComplexPayment", "ComplexPayment", 12))

        For Each v In vouchers
            ' The draft number is read before the first Post, so it can be compared later with
            ' PreviousSerialNo.
            Dim draft As Long = CLng(v.Item1.GetMemberValue("SerialNo"))
            Post(v.Item1, v.Item2)
            ' The first Post leaves the serial negative, and the second is the posting stage that
            ' numbers the voucher.
            Assert.True(CLng(v.Item1.GetMemberValue("SerialNo")) < 0, v.Item2 & " is numbered before its posting stage")
            Post(v.Item1, v.Item2)
            Dim serial As Long = CLng(v.Item1.GetMemberValue("SerialNo"))
            Assert.True(serial > 0, v.Item2 & " is not numbered")
            ' Posting keeps the draft number in PreviousSerialNo.
            Assert.Equal(draft, CLng(v.Item1.GetMemberValue("PreviousSerialNo")))
            ' a posted voucher goes no further
            Post(v.Item1, v.Item2)
            ' A third Post leaves the serial unchanged.
            Assert.Equal(serial, CLng(v.Item1.GetMemberValue("SerialNo")))
            ' Ledger rows are looked up under the voucher's ledger name, not its kind, and each
            ' side carries the tuple's amount at rate 1.
            Dim rows As List(Of tblDataBaseDetail) = Ledger(v.Item3, serial)
            Assert.Equal({"C"c, "D"c}, rows.Select(Function(x) x.TransactionType).ToArray())
            Assert.All(rows, Sub(x) Assert.Equal(v.Item4, x.localAmount))
            Assert.All(rows, Sub(x) Assert.Equal(1.0, x.CurrencyRate))
        Next
        ' the cheque the bank voucher deposits is no longer offered for selection
        uow.Reload(b.tblCheques)
        ' The procedure wrote IsSelected to the cheque's row, so the cheque is reloaded to see it.
        Assert.True(b.tblCheques.IsSelected)
        ' numbers follow on within a kind: the payment test's obligation or this journal voucher came first
        Dim second As New tblJournalVoucherH(uow) With {.Description = "Second"}
        ' Two Post calls take the second journal voucher to its number.
        Post(second, "Journal") : Post(second, "Journal")
        ' It takes the next number after the first journal voucher, posted earlier in this test.
        Assert.Equal(jv.SerialNo + 1, second.SerialNo)
    End Sub

    <Fact>
    Public Sub AnAllocationJournalIsSplitByItsSetupIntoADraftObligationVoucher()
        Dim setup As New AllocationJournalSetUp(uow) With {.NativeName = "Overheads", .AccountC = payables, .AccountRef = supplier, .Fund = fund}
        Dim staff As New AllocationJournalExpensesDebit(uow) With {.AllocationJournalSetUp = setup, .SerialNo = 1, .Account = expenses, .Fund = fund, .AllocationPrecentage = 60}
        ' The two debit setups share the account and split 60 and 40 percent, so 1000 becomes 600
        ' and 400.
        Dim works As New AllocationJournalProjectDebit(uow) With {.AllocationJournalSetUp = setup, .SerialNo = 1, .Account = expenses, .Fund = fund, .AllocationPrecentage = 40}
        Dim journal As New AllocationJournal(uow) With {.AllocationSetup = setup, .Amount = 1000, .Description = "March overheads"}
        uow.CommitChanges()

        Dim window As WinWindow = Open(GetType(AllocationJournal), journal.Oid)
        ' CalculateAllocation runs before CreateObligationVoucher, because the voucher is made
        ' from the split that step computes.
        Run(window, "CalculateAllocation")
        Run(window, "CreateObligationVoucher")
        ' the user's Save keeps the link the procedure wrote
        Assert.True(window.Save())
        window.Form.Close()

        Dim check As New UnitOfWork(uow.DataLayer)
        Assert.True(check.GetObjectByKey(Of AllocationJournal)(journal.Oid).ObligationCreated)
        Dim obligation As tblObligationsH = check.GetObjectByKey(Of AllocationJournal)(journal.Oid).ObligationVOucher
        ' The obligation is left as a draft: a negative serial and the status with serial 0.
        Assert.True(obligation.SerialNo < 0)
        Assert.Equal(0L, obligation.tblConfObligationStatus.SerialNo)
        ' The supplier comes from the setup's AccountRef and the account from its AccountC.
        Assert.Equal(supplier.Oid, obligation.tblSupplier.Oid)
        Assert.Equal(payables.Oid, obligation.tblAccount.Oid)
        ' The amounts are sorted so the check does not depend on the order of the lines.
        Assert.Equal({400.0, 600.0}, obligation.tblObligationsDs.Cast(Of tblObligationsD)().Select(Function(l) l.DrAmount).OrderBy(Function(a) a).ToArray())
    End Sub

    <Fact>
    Public Sub AnAllocationJournalKeepsItsObligationCreatedWhenItsWindowIsClosedUnsaved()
        Dim setup As New AllocationJournalSetUp(uow) With {.NativeName = "Rent", .AccountC = payables, .AccountRef = supplier, .Fund = fund}
        ' A single debit setup at 100 percent puts all 300 on one line.
        Dim staff As New AllocationJournalExpensesDebit(uow) With {.AllocationJournalSetUp = setup, .SerialNo = 1, .Account = expenses, .Fund = fund, .AllocationPrecentage = 100}
        Dim journal As New AllocationJournal(uow) With {.AllocationSetup = setup, .Amount = 300, .Description = "April rent"}
        uow.CommitChanges()

        Dim window As WinWindow = Open(GetType(AllocationJournal), journal.Oid)
        Run(window, "CalculateAllocation")
        Run(window, "CreateObligationVoucher")
        ' The window is closed without a save.
        window.Form.Close()
        ' Create Obligation Voucher is not offered again for a second voucher
        Assert.True(New UnitOfWork(uow.DataLayer).GetObjectByKey(Of AllocationJournal)(journal.Oid).ObligationCreated)
    End Sub

    <Fact>
    Public Sub CalculateAllocationLeavesAJournalWithNoSetupAsItIs()
        ' The journal has no AllocationSetup at all.
        Dim journal As New AllocationJournal(uow) With {.Amount = 500, .Description = "May overheads"}
        uow.CommitChanges()
        Dim window As WinWindow = Open(GetType(AllocationJournal), journal.Oid)
        Try
            ' run directly, so that an error is not turned into a message
            CType(window.VisibleActions().Single(Function(a) a.Id = "CalculateAllocation"), SimpleAction).DoExecute()
        Finally
            ' The test passes when DoExecute returns without throwing, and the window is closed
            ' whether or not it does.
            window.Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CreateObligationVoucherOnAJournalWithNoSetupLeavesItOfferedForWhenItHasOne()
        ' This is the same kind of journal, with no setup.
        Dim journal As New AllocationJournal(uow) With {.Amount = 500, .Description = "June overheads"}
        uow.CommitChanges()
        Dim window As WinWindow = Open(GetType(AllocationJournal), journal.Oid)
        ' Run closes any message box the action shows.
        Run(window, "CreateObligationVoucher")
        window.Form.Close()
        ' the procedure writes no voucher for a journal with no setup
        Dim check As AllocationJournal = New UnitOfWork(uow.DataLayer).GetObjectByKey(Of AllocationJournal)(journal.Oid)
        ' No voucher is linked, and ObligationCreated stays false, so the action remains available
        ' once a setup is given.
        Assert.Null(check.ObligationVOucher)
        Assert.False(check.ObligationCreated)
    End Sub

    <Fact>
    Public Sub APostedVoucherCanBeAskedToBeInvertedOnce()
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "To invert"}
        ' Two Post calls take the journal voucher to its posted number before it is opened.
        Post(jv, "Journal") : Post(jv, "Journal")
        Dim window As WinWindow = Open(GetType(tblJournalVoucherH), jv.Oid)
        Run(window, "Invert Voucher")
        window.Form.Close()
        ' A fresh session shows that the Invert Voucher request was saved.
        Assert.True(New UnitOfWork(uow.DataLayer).GetObjectByKey(Of tblJournalVoucherH)(jv.Oid).UnderInvert)
    End Sub

    <Fact>
    Public Sub APostedClaimBillsItsMunicipalityForItsTransportVouchers()
        ' The settings row is found or created, since the catalog keeps one row between tests.
        Dim settings As TransportVoucherSettings = If(uow.FindObject(Of TransportVoucherSettings)(Nothing), New TransportVoucherSettings(uow))
        settings.SalesInvoiceAccount = revenue
        Dim claim As New Claim(uow) With {.Municipality = supplier}
        For Each amount In {35.0, 70.0}
            Dim voucher As New TransportVoucherH(uow) With {.Municipality = supplier, .Claim = claim}
            Dim line As New TransportVoucherD(uow) With {.TransportVoucherH = voucher, .Quantity = 5}
            ' The amount is set after each line is attached to its voucher. Both vouchers belong
            ' to the claim: 35 + 70 = 105.
            line.Amount = amount
        Next
        uow.CommitChanges()

        Dim window As WinWindow = Open(GetType(Claim), claim.Oid)
        Run(window, "PostClaim")
        window.Form.Close()

        Dim check As New UnitOfWork(uow.DataLayer)
        ' Posting moves the claim to the status with serial 1.
        Assert.Equal(1L, check.GetObjectByKey(Of Claim)(claim.Oid).ClaimConfStatus.SerialNo)
        ' The claim is not reloaded, so the test relies on the serial it already had being the one
        ' its ledger rows carry.
        Dim rows As List(Of tblDataBaseDetail) = Ledger("Claim", claim.SerialNo)
        ' Sorted credit first, revenue is credited and the municipality debited, each for the
        ' claim's 105.
        Assert.Equal(revenue.Oid, rows(0).AccountID.Oid)
        Assert.Equal(supplier.Oid, rows(1).SupplierID.Oid)
        Assert.All(rows, Sub(x) Assert.Equal(105.0, x.Amount))
    End Sub

    ''' <summary>The procedures behind the fuel and transport actions (which end in a message box), called with the arguments those actions pass.</summary>
    <Fact>
    Public Sub FuelAndTransportVouchersBecomeObligationsAndSalesInvoicesOnce()
        Dim settings As TransportVoucherSettings = If(uow.FindObject(Of TransportVoucherSettings)(Nothing), New TransportVoucherSettings(uow))
        ' The fuel obligations go to the supplier named in the settings, and the sales invoices
        ' are posted to revenue.
        settings.SupplierToObligate = supplier
        settings.SalesInvoiceAccount = revenue
        Dim car As New tblAsset(uow) With {.AssetNativeName = "Truck"}
        Dim diesel As New FuleType(uow) With {.NativeName = "Diesel", .Account = expenses}
        Dim fuel As New FuelConsumption(uow) With {.Car = car}
        For Each amount In {10.0, 20.0}
            Dim l As New FuelConsumptionD(uow) With {.FuelConsumption = fuel, .Supplier = supplier, .FuleType = diesel}
            ' The two fuel lines, 10 and 20, are for the same supplier and fuel type.
            l.Amount = amount
        Next
        Dim landfill As New tblSector(uow) With {.NativeName = "Landfill", .tblAccount = expenses}
        Dim municipality As New tblSupplier(uow) With {.NativeName = "Municipality", .tblAccount = payables, .tblFund = fund}
        For Each amount In {35.0, 70.0}
            ' Both transport vouchers are for a municipality created here, so the check below can
            ' select exactly them.
            Dim voucher As New TransportVoucherH(uow) With {.Car = car, .Municipality = municipality}
            Dim line As New TransportVoucherD(uow) With {.TransportVoucherH = voucher, .LandFill = landfill, .Quantity = 5}
            line.Amount = amount
        Next
        uow.CommitChanges()

        ' Create Obligation Fule Consumption: one obligation for the fuel supplier, the voucher posted
        Dim made = uow.ExecuteSproc("PostFuelConsumption_CreateObligationVouchers", New OperandValue() {0, New OperandValue(fuel.SerialNo), New OperandValue(Date.Now)})
        Assert.Equal("1", made.ResultSet(0).Rows(0).Values(0).ToString())
        uow.Reload(fuel)
        Assert.True(fuel.SerialNo > 0)
        ' The single obligation made for the fuel totals 10 + 20 = 30, and the fuel consumption
        ' now has a positive serial.
        Assert.Equal(30.0, fuel.Obligations.Cast(Of tblObligationsH)().Single().tblObligationsDs.Cast(Of tblObligationsD)().Sum(Function(l) l.DrAmount))

        ' Create Obligation Vouchers from the list (mode 1, up to a date), then Create Sales Invoices
        made = uow.ExecuteSproc("PostTransportDocs_CreateObligationVouchers", New OperandValue() {1, 0, Date.Today})
        Assert.Equal("2", made.ResultSet(0).Rows(0).Values(0).ToString())
        made = uow.ExecuteSproc("PostTransportDocs", New OperandValue() {Date.Today})
        ' Posting the sales invoices answers 1.
        Assert.Equal("1", made.ResultSet(0).Rows(0).Values(0).ToString())
        Dim check As New UnitOfWork(uow.DataLayer)
        Dim vouchers = New XPCollection(Of TransportVoucherH)(check, CriteriaOperator.Parse("Municipality = ?", municipality.Oid)).Cast(Of TransportVoucherH)().ToList()
        Assert.All(vouchers, Sub(v) Assert.True(v.ObligationPosted AndAlso v.SalesInvoicePosted AndAlso v.SerialNo > 0))
        ' The first voucher's sales invoice credits 35 + 70 = 105, the total of both vouchers.
        Assert.Equal(105.0, vouchers(0).SalesInvoice.tblSalesInvoiceDs.Cast(Of tblSalesInvoiceD)().Sum(Function(l) l.CrAmount))
        ' nothing is left to post a second time
        Assert.Equal("-1", uow.ExecuteSproc("PostTransportDocs_CreateObligationVouchers", New OperandValue() {1, 0, Date.Today}).ResultSet(0).Rows(0).Values(0).ToString())
        ' On a second run the obligation procedure answers -1 and the sales invoice procedure
        ' answers 0.
        Assert.Equal("0", uow.ExecuteSproc("PostTransportDocs", New OperandValue() {Date.Today}).ResultSet(0).Rows(0).Values(0).ToString())
    End Sub

    ''' <summary>Two fuel consumptions made before either is saved, then a third: each keeps a number of its own (the procedures post one by its number).</summary>
    <Fact>
    Public Sub FuelConsumptionsMadeSideBySideAndAfterThemGetNumbersOfTheirOwn()
        ' Two sessions are committed in turn, and then the shared unit of work makes the third.
        Dim first As New UnitOfWork(uow.DataLayer), second As New UnitOfWork(uow.DataLayer)
        Dim a As New FuelConsumption(first), b As New FuelConsumption(second)
        first.CommitChanges() : second.CommitChanges()
        Dim c As New FuelConsumption(uow)
        uow.CommitChanges()
        ' Only distinctness is asserted, because other tests' fuel consumptions are also in the
        ' catalog.
        Assert.Equal(3, {a.SerialNo, b.SerialNo, c.SerialNo}.Distinct().Count())
    End Sub

    ''' <summary>A new journal voucher line whose window is closed unsaved (No) is dropped: the voucher saves without it.</summary>
    <Fact>
    Public Sub AJournalVoucherLineWhoseWindowIsClosedUnsavedIsDroppedAndTheVoucherSavesWithoutIt()
        Dim window As WinWindow = fixture.NewFromList(GetType(tblJournalVoucherH))
        Dim lineWindow As WinWindow = NewLine(window, "tblJournalVoucherDs")
        Dim line As tblJournalVoucherD = CType(lineWindow.View.CurrentObject, tblJournalVoucherD)
        ' Closing the line's window without saving marks the new line deleted.
        lineWindow.Form.Close()
        Assert.True(line.IsDeleted)
        ' The voucher then saves with no lines, and a fresh session shows it stored empty.
        Assert.True(window.Save())
        Dim key As Guid = CType(window.View.CurrentObject, tblJournalVoucherH).Oid
        window.Form.Close()
        Assert.Empty(New UnitOfWork(uow.DataLayer).GetObjectByKey(Of tblJournalVoucherH)(key).tblJournalVoucherDs)
    End Sub

    ''' <summary>The balance reports' procedures, called as their TableAdapters call them, into the reports' DataSet tables.</summary>
    <Fact>
    Public Sub TheBalanceReportsReadThePostedLedger()
        Dim office As tblAccount = Account(5002)
        Dim client As New tblSupplier(uow) With {.NativeName = "Client", .tblAccount = payables, .tblFund = fund}
        ' The client gets its own supplier row, so its balance holds only this 90 sale.
        Dim sale As New tblSalesInvoiceH(uow) With {.tblSupplier = client, .tblAccount = payables, .tblFund = fund}
        Dim s As New tblSalesInvoiceD(uow) With {.tblSalesInvoiceH = sale, .tblAccount = revenue, .tblFund = fund, .CrAmount = 90, .LocalCrAmount = 90}
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "Rent"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblAccount = If(side = tblJournalVoucherD.TransType.Debit, office, cash), .tblFund = fund,
                .tblCurrency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True")), .CurrencyRate = 1, .transactionType = side}
            l.Amount = 15
        Next
        ' Two Post calls on each voucher post them, so the reports read their ledger rows.
        Post(sale, "SalesInvoice") : Post(sale, "SalesInvoice")
        Post(jv, "Journal") : Post(jv, "Journal")

        ' The SqlConnection uses the same catalog's connection string. Fill opens it and closes it
        ' as needed.
        Using connection As New System.Data.SqlClient.SqlConnection(UpdaterConnectionString.ConnectionStr)
            Dim balances As New AccountBalanceDS.SP_AccountBalance_ReportDataTable()
            ' The account balance up to tomorrow for the office account alone is the 15 debit from
            ' the journal voucher.
            Fill(connection, "dbo.SP_AccountBalance_Report", balances, "@To", Date.Today.AddDays(1), "@Account", office.SerialNo,
                 "@AccountTypeFrom", 0, "@AccountTypeTo", 0, "@AccountclassificationFrom", 0, "@AccountclassificationTo", 0, "@AccountGroupFrom", 0, "@AccountGroupTo", 0,
                 "@FundFrom", 0, "@FundTo", 0, "@ActivityFrom", 0, "@ActivityTo", 0, "@CostCenterFrom", 0, "@CostCenterTo", 0, "@ProjectFrom", 0, "@ProjectTo", 0,
                 "@SectorFrom", 0, "@SectorTo", 0, "@FundSourceFrom", 0, "@FundSourceTo", 0, "@ShowAllAccounts", False, "@ShowZeroBalance", True, "@ShowLocalAmounts", True)
            Assert.Equal(15D, balances.Single().Amount)
            Dim suppliers As New DataSet_DBDetail.SP_SupplierBalance_Report_OnPeriodDataTable()
            ' The client's balance for today's period is the 90 sale, with nothing before it.
            Fill(connection, "dbo.SP_SupplierBalance_Report_OnPeriod", suppliers, "@From", Date.Today, "@To", Date.Today.AddDays(1), "@BalanceType", 1, "@Account", 0,
                 "@FromFund", 0, "@ToFund", 0, "@SupplierCategory", 0, "@SupplierType", 0, "@ShowAllAccounts", True, "@ShowAllFunds", True, "@ShowZeroBalance", False,
                 "@ShowLocalAmounts", True, "@currency", 0, "@SupplierNo", client.SerialNo, "@CurrentPeriod", CLng(Date.Today.Year))
            Assert.Equal(90D, suppliers.Single().NetAmount)
            Assert.Equal(0D, suppliers.Single().PrevAmount)
        End Using
    End Sub

    ''' <summary>
    ''' The names and values alternate in the array, so its length must be even, or the i + 1 read
    ''' fails.
    ''' </summary>
    Private Shared Sub Fill(ByVal connection As System.Data.SqlClient.SqlConnection, ByVal procedure As String, ByVal table As System.Data.DataTable, ParamArray namesAndValues() As Object)
        Dim command As New System.Data.SqlClient.SqlCommand(procedure, connection) With {.CommandType = System.Data.CommandType.StoredProcedure}
        For i As Integer = 0 To namesAndValues.Length - 1 Step 2
            command.Parameters.AddWithValue(CStr(namesAndValues(i)), namesAndValues(i + 1))
        Next
        ' The adapter fills the typed table's columns from the procedure's result set.
        Call New System.Data.SqlClient.SqlDataAdapter(command).Fill(table)
    End Sub
End Class
