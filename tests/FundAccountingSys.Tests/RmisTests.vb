' Exercises the revenue module end to end against a database: the facts build objects through XPO
' sessions or XAF object spaces, run the module's actions in frames, call the stored procedures
' that its save handlers call, and check the stored rows with raw SQL. RmisBooks is the shared
' fixture. Its constructor seeds the schema, the module updaters, the status rows, a currency,
' payment methods, accounts, a periodic revenue, a customer with an agreement, and the logged-on
' user's cashier account. Its helpers save and accept invoices, open detail views, run actions and
' capture the views those actions show. Most facts follow one order: an invoice is saved and
' accepted, then paid or covered by a note, then transferred into a journal voucher. Each fact
' that needs the catalog builds its own RmisBooks.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports RMISSystem.Module
Imports Xunit

''' <summary>
''' Checks that the save logic pushes a revenue's accounts down two levels of sub-revenues, using
''' only a plain database and object-level saves.
''' </summary>
Public Class RmisRevenueTests
    <Fact>
    Public Sub SavingARevenueCopiesItsAccountsDownToItsSubRevenues()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim debit As New tblAccount(uow)
        Dim credit As New tblAccount(uow)
        Dim fund As New tblFund(uow)
        ' The revenue's credit account goes through the property named tblAccount, and Fund is its
        ' credit fund. The sub-revenue and sub-sub-revenue below get no accounts of their own, so
        ' anything the asserts find on them came from the save.
        Dim revenue As New tblRMISRevenue(uow) With {.DebitAccount = debit, .tblAccount = credit, .Fund = fund}
        Dim subRevenue As New RMISRevenueSub(uow) With {.tblRMISRevenue = revenue}
        Dim subSub As New RMISRevenueSubSub(uow) With {.RMISRevenueSub = subRevenue}
        ' One commit saves all three levels together. The copying the asserts check has to happen
        ' during this save, because nothing else touches the objects before they are read back.
        uow.CommitChanges()

        ' The object is read back through a new session, so the asserts see what was stored rather
        ' than the in-memory objects still held by uow.
        Dim saved As RMISRevenueSubSub = db.NewSession().GetObjectByKey(Of RMISRevenueSubSub)(subSub.Oid)
        Assert.Equal(debit.Oid, saved.RMISRevenueSub.DebitAccount.Oid)
        Assert.Equal(credit.Oid, saved.RMISRevenueSub.CreditAccount.Oid)
        ' The revenue's Fund shows up as the sub-revenue's CreditFund, so the credit side is
        ' renamed on the way down.
        Assert.Equal(fund.Oid, saved.RMISRevenueSub.CreditFund.Oid)
        ' The sub-sub-revenue gets the credit account as well, which shows the copy goes two
        ' levels deep.
        Assert.Equal(credit.Oid, saved.CreditAccount.Oid)
        ' After the single commit, SaveVal on the revenue object in uow reads 1.
        Assert.Equal(1, CInt(revenue.SaveVal))
    End Sub
End Class

''' <summary>
''' A revenue catalog on the SQL Server stand-in, as the program leaves it: the schema, the RMIS
''' module's updater run (its procedures), the status rows, a currency, the payment methods, the
''' accounts of a periodic revenue, a customer and the cashier's account of the logged-on user.
''' </summary>
Friend Class RmisBooks
    ''' <summary>
    ''' The facts call stored procedures through this database, and Show builds applications on its
    ''' ConnectionString.
    ''' </summary>
    Public ReadOnly Db As New TestDatabase(onServer:=True)
    ''' <summary>
    ''' These keys are read only after the constructor commits. Each fact then reloads the objects
    ''' in its own session or object space instead of sharing the constructor's uow.
    ''' </summary>
    Public ReadOnly Receivable, Income, Cash As Guid
    Public ReadOnly Customer, Revenue, Agreement As Guid

    ''' <summary>
    ''' The order of steps matters. The schema must exist before the updaters run and before any raw
    ''' SQL. All seed rows go into one uow and are committed once, at the end.
    ''' </summary>
    Public Sub New()
        Dim uow As UnitOfWork = Db.NewSession()
        ' Creates tables for the persistent classes of the module's assembly. The updaters, the
        ' procedures and the SQL in the facts all need these tables.
        uow.UpdateSchema(GetType(RMISSystemModule).Assembly)
        Dim os As XPObjectSpace = Db.NewObjectSpace()
        ' The updaters get version 0.0 as the current database version, and
        ' UpdateDatabaseAfterUpdateSchema is called on each one directly.
        For Each updater In New RMISSystemModule().GetModuleUpdaters(os, New Version(0, 0))
            updater.UpdateDatabaseAfterUpdateSchema()
        Next
        ' The locals exist only to construct the rows inside uow. Receipt voucher and starting
        ' note statuses get serials 0 to 3, which the facts later read back, for example 0 and
        ' then 2 for a starting note.
        For Each serial In {0, 1, 2, 3}
            Dim rv As New tblConfRMISReceiptVoucherStatus(uow) With {.SerialNo = serial}
            Dim starting As New tblConfRMISStartingNoteStatus(uow) With {.SerialNo = serial}
        Next
        ' Credit note and cancellation note statuses get serials 0 to 2. The note facts assert
        ' serial 1 after a transfer.
        For Each serial In {0, 1, 2}
            Dim credit As New tblConfRMISCreditNoteStatus(uow) With {.SerialNo = serial}
            Dim cancellation As New tblConfRMISCancellationNoteStatus(uow) With {.SerialNo = serial}
        Next
        ' Debit note statuses and journal voucher types get serials 0 and 1. The opening-note fact
        ' expects its voucher to carry type 0.
        For Each serial In {0, 1}
            Dim debit As New tblConfRMISDebitNoteStatus(uow) With {.SerialNo = serial}
            Dim jvType As New tblJVoucherType(uow) With {.SerialNo = serial}
        Next
        ' Five invoice statuses, 0 to 4. The facts read 4 after AcceptBill, 3 after a cancellation
        ' transfer, and 1 for periodic bills.
        For Each serial In {0, 1, 2, 3, 4}
            Dim invoice As New tblConfRMISRevenueInvoiceStatus(uow) With {.SerialNo = serial}
        Next
        ' Only one journal voucher status exists, with SerialNo 0.
        Dim jvStatus As New tblConfJournalVoucherStatus(uow) With {.SerialNo = 0}
        Dim settings As New RMIS_Settings(uow) With {.Company_Type = CompanyType.بلدية}
        ' Both rates are 1, so a local amount equals the entered amount. For example, an invoice
        ' of 120.5 posts 120.5 to the ledger in the invoice fact.
        Dim currency As New tblCurrency(uow) With {.NativeName = "ILS", .RMISDefaultCurrency = True, .RMISCurrencyRate = 1, .CurrencyRate = 1}
        ' Payment methods 0 to 2. The receipt facts look up SerialNo 0 for their cash lines, and
        ' CashTotal counts that method.
        For Each serial In {0, 1, 2}
            Dim method As New tblPaymentMethod(uow)
            method.SerialNo = serial
        Next
        ' One fund serves both the debit and the credit side of the revenue, and also the
        ' cashier's account.
        Dim fund As New tblFund(uow) With {.SerialNo = 1, .NativeName = "General fund"}
        Dim receivableAccount As New tblAccount(uow) With {.NativeName = "Receivables"}
        Dim incomeAccount As New tblAccount(uow) With {.NativeName = "Water income"}
        Dim cashAccount As New tblAccount(uow) With {.NativeName = "Cash"}
        ' Receivables is the debit account and Water income is the credit account (tblAccount).
        ' Every debt line the facts check lands on these two accounts or on the cashier's.
        Dim water As New tblRMISRevenue(uow) With {.NativeName = "Water", .DebitAccount = receivableAccount, .DebitFund = fund, .tblAccount = incomeAccount, .Fund = fund, .Revenue_Status = RevStatus.دوري_شهري}
        Dim payer As New tblRMISCustomer(uow) With {.NativeName = "Customer One", .AreaName = "East"}
        ' The agreement links the customer to the revenue in area East with AGREEMENT_ID 1.
        ' Invoice lines reference it, and the periodic-bill procedure finds it by area.
        Dim contract As New RMIS_AGREEMENTS(uow) With {.RMIS_CUSTOMER = payer, .REVENUE = water, .AREA_NAM = "East", .AGREEMENT_ID = 1}
        ' The security user is loaded into this uow so that the reference and the UserAccount live
        ' in the same session. Transfers of receipts debit this MajorAccount, as the receipt fact
        ' asserts with Cash.
        Dim till As New UserAccount(uow) With {.UserName = uow.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(Db.User.Oid), .MajorAccount = cashAccount, .FundAccount = fund}
        uow.CommitChanges()
        ' Oids are read after CommitChanges, once the objects are saved.
        Receivable = receivableAccount.Oid : Income = incomeAccount.Oid : Cash = cashAccount.Oid
        Customer = payer.Oid : Revenue = water.Oid : Agreement = contract.Oid
    End Sub

    ''' <summary>The rows of one query's first result set.</summary>
    Public Function Rows(ByVal sql As String, ByVal ParamArray values As Object()) As SelectStatementResultRow()
        ' Names follow the argument positions, so the SQL must use @p0, @p1 and so on. For
        ' example, Rows(sql, a, b) binds a to @p0 and b to @p1. With no values, both arrays are
        ' empty.
        Dim names As String() = values.Select(Function(v, i) "@p" & i.ToString()).ToArray()
        ' Each call opens a new session, so it sees only committed data. Rows of later result sets
        ' are ignored.
        Return Db.NewSession().ExecuteQuery(sql, names, values).ResultSet(0).Rows
    End Function

    ''' <summary>The detail view of an object in a frame holding the given controllers, activated as the main window shows it.</summary>
    Public Function Show(ByVal os As IObjectSpace, ByVal viewId As String, ByVal obj As Object, ByVal ParamArray controllers As Controller()) As Frame
        ' A new WinApplication is built on every call, on the same connection string. It gives
        ' CreateDetailView and ShownBy's show-view strategy an application to work in.
        Dim app As New DevExpress.ExpressApp.Win.WinApplication() With {.ObjectSpaceProvider = New XPObjectSpaceProvider(Db.ConnectionString)}
        Dim frame As New Frame(app, TemplateContext.View, controllers)
        ' Setting the view on the frame activates the given controllers against it, so their
        ' actions can be found and run. The detail view is created as a root view over the
        ' caller's object space.
        frame.SetView(app.CreateDetailView(os, viewId, True, obj))
        Return frame
    End Function

    ''' <summary>Runs an action of a controller in the frame.</summary>
    Public Shared Sub Execute(ByVal frame As Frame, ByVal actionId As String)
        ' Controllers are searched in the frame's order, and the first one that has an action with
        ' this id runs it. Only that one runs.
        For Each c As Controller In frame.Controllers
            Dim action As DevExpress.ExpressApp.Actions.ActionBase = c.Actions(actionId)
            ' The action is cast to SimpleAction, so an action of any other kind throws
            ' InvalidCastException here. DoExecute runs the action's handlers the way a click
            ' would.
            If action IsNot Nothing Then CType(action, DevExpress.ExpressApp.Actions.SimpleAction).DoExecute() : Return
        Next
        ' Reached only when no controller in the frame has the id.
        Throw New ArgumentException(actionId)
    End Sub

    ''' <summary>The view an action shows, as the program's show-view strategy would get it.</summary>
    Public Shared Function ShownBy(ByVal frame As Frame, ByVal actionId As String) As View
        ' Replaces the application's strategy, so a view the action shows is captured here and
        ' never reaches a window. Each frame from Show has its own application, so only that frame
        ' is affected.
        Dim captured As New CapturedViews() With {.Application = frame.Application}
        frame.Application.ShowViewStrategy = captured
        Execute(frame, actionId)
        ' Returns Nothing if the action showed no view. The callers' CType then passes Nothing on.
        Return captured.Last
    End Function

    ''' <summary>
    ''' A show-view strategy that records views instead of displaying them.
    ''' </summary>
    Private Class CapturedViews
        Inherits ShowViewStrategyBase
        Public Last As View
        Public Overrides Sub ShowView(ByVal parameters As ShowViewParameters, ByVal showViewSource As ShowViewSource)
            ' Each call overwrites Last, so after several views only the final one is kept.
            Last = parameters.CreatedView
        End Sub
    End Class

    ''' <summary>The debt lines of the customer's accepted invoice of the given amount, ticked on the revenue screen.</summary>
    Public Function FilterScreen(ByVal os As XPObjectSpace, ByVal viewId As String, ByVal ParamArray controllers As Controller()) As Frame
        ' The filter is created in the caller's object space, so the ticked lines, the shown view
        ' and any view the action opens all work in that space.
        Dim filter As RMISFilterObject = os.CreateObject(Of RMISFilterObject)()
        filter.Customer = os.GetObjectByKey(Of tblRMISCustomer)(Customer)
        ' Only debit lines are ticked. The credit line posted with each debit stays unticked, so
        ' the actions see just the customer's debts.
        For Each line As RMISDBDetail In filter.CustomerData
            line.Selected = line.TransactionType = "D"c
        Next
        Return Show(os, viewId, filter, controllers)
    End Function

    ''' <summary>An accepted invoice of the customer: the customer's debt of that amount.</summary>
    Public Function AcceptedInvoice(ByVal amount As Double) As Long
        ' Each accepted invoice is loaded into its own object space, separate from the session
        ' SaveInvoice used.
        Dim os As XPObjectSpace = Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.GetObjectByKey(Of tblRMISRevenueInvoiceH)(SaveInvoice(amount))
        ' The invoice is accepted by running AcceptBill on its detail view, not by setting a
        ' status directly.
        Execute(Show(os, "RMIS_REVENUEINVOICEH_DetailView", invoice, New CreateReceiptVoucherController()), "AcceptBill")
        ' SerialNo is read from the in-memory invoice after the action. Facts use it as the NoteNo
        ' of the invoice's debt lines.
        Return invoice.SerialNo
    End Function

    ''' <summary>The journal vouchers the transfers made: serial, local debit and credit totals.</summary>
    Public Function JournalVouchers() As SelectStatementResultRow()
        ' Sorted newest first, so element 0 is the latest voucher.
        Return Rows("select SerialNo, LocalDrTotal, LocalCrTotal, Description from tblJournalVoucherH order by SerialNo desc")
    End Function

    ''' <summary>A revenue invoice of the customer with one line of the revenue, saved.</summary>
    Public Function SaveInvoice(ByVal amount As Double) As Guid
        ' The invoice is saved from a new session, so it has one line and no status set by the
        ' caller.
        Dim uow As UnitOfWork = Db.NewSession()
        Dim invoice As New tblRMISRevenueInvoiceH(uow) With {.tblRMISCustomer = uow.GetObjectByKey(Of tblRMISCustomer)(Customer)}
        ' The amount goes only on the line's RevenueTotalAmount. The header totals are left to the
        ' save logic.
        Dim line As New tblRMISRevenueInvoiceD(uow) With {.tblRMISRevenueInvoiceH = invoice, .RevenueName = uow.GetObjectByKey(Of tblRMISRevenue)(Revenue), .AGREEMENTNO = uow.GetObjectByKey(Of RMIS_AGREEMENTS)(Agreement), .RevenueTotalAmount = amount}
        uow.CommitChanges()
        ' Returns the Oid rather than the SerialNo, since acceptance happens elsewhere.
        Return invoice.Oid
    End Function
End Class

Public Class RmisInvoiceTests
    <Fact>
    Public Sub AcceptingAnInvoiceMakesItsLinesTheCustomersDebtsAndTheTransferPutsThemInAJournalVoucher()
        Dim books As New RmisBooks()
        ' A fractional amount makes the invariant-culture text comparison below check the exact
        ' stored value, 120.5.
        Dim invoiceOid As Guid = books.SaveInvoice(120.5)

        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.GetObjectByKey(Of tblRMISRevenueInvoiceH)(invoiceOid)
        ' Accepting runs in its own object space and frame, as in AcceptedInvoice, but keeps hold
        ' of the invoice object for the SerialNo comparison.
        RmisBooks.Execute(books.Show(os, "RMIS_REVENUEINVOICEH_DetailView", invoice, New CreateReceiptVoucherController()), "AcceptBill")

        ' Of the five seeded invoice statuses, acceptance points the invoice at the one with
        ' SerialNo 4.
        Assert.Equal(4L, books.Rows("select s.SerialNo from tblRMISRevenueInvoiceH h join tblConfRMISRevenueInvoiceStatus s on s.Oid = h.tblConfRMISRevenueInvoiceStatus where h.Oid = @p0", invoiceOid)(0).Values(0))
        ' Descending order puts D before C, so entries(0) is the debit and entries(1) the credit.
        Dim entries = books.Rows("select TransactionType, Account, TotalAmount, InvoiceStatus, TranferStatus, NoteNo from RMISDBDetail where InvoiceOid = @p0 order by TransactionType desc", invoiceOid)
        Assert.Equal(2, entries.Length)
        ' The debit sits on Receivables for the full amount, with InvoiceStatus 1, TranferStatus
        ' 1, and the invoice's serial as NoteNo. Invariant culture keeps 120.5 printed with a dot
        ' on any machine culture.
        Assert.Equal({"D", books.Receivable.ToString(), "120.5", "1", "1", invoice.SerialNo.ToString()}, entries(0).Values.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)).ToArray())
        ' The credit sits on Water income. Its InvoiceStatus is DBNull, which Convert.ToString
        ' turns into an empty string. Take(5) leaves NoteNo out of the comparison.
        Assert.Equal({"C", books.Income.ToString(), "120.5", "", "1"}, entries(1).Values.Take(5).Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)).ToArray())

        ' The transfer procedure takes the user, the voucher description text and 0, and turns
        ' accepted invoice entries into one journal voucher.
        os.Session.ExecuteSproc("RMISTransferRevenueInvoices", New OperandValue(books.Db.User.Oid), New OperandValue(" RMIS فواتير دورية"), New OperandValue(0))
        Dim voucher = books.Rows("select h.SerialNo, h.LocalDrTotal, h.LocalCrTotal, h.Automatic from tblJournalVoucherH h")
        Assert.Single(voucher)
        ' The debit and credit totals both equal the 120.5 invoice, so the voucher balances.
        Assert.Equal(120.5, CDbl(voucher(0).Values(1)))
        Assert.Equal(120.5, CDbl(voucher(0).Values(2)))
        Dim lines = books.Rows("select d.transactionType, d.tblAccount, d.LocalDrAmount, d.LocalCrAmount from tblJournalVoucherD d order by d.SerialNo")
        ' Voucher lines in SerialNo order: Receivables first, then Water income.
        Assert.Equal(books.Receivable, lines(0).Values(1))
        Assert.Equal(books.Income, lines(1).Values(1))
        ' After the transfer, both entries have TranferStatus 2 and carry the voucher's serial as
        ' FundJVoucherNo.
        Assert.Equal(2L, CLng(books.Rows("select count(*) from RMISDBDetail where TranferStatus = 2 and FundJVoucherNo = @p0", voucher(0).Values(0))(0).Values(0)))
    End Sub

    <Fact>
    Public Sub AnAcceptedInvoiceSavedAgainKeepsItsNumberAndItsStatus()
        Dim books As New RmisBooks()
        Dim invoiceNo As Long = books.AcceptedInvoice(40)
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The invoice is found by serial in a new session, so the save below runs on an invoice
        ' loaded from the database in its accepted state.
        Dim invoice As tblRMISRevenueInvoiceH = uow.FindObject(Of tblRMISRevenueInvoiceH)(CriteriaOperator.Parse("SerialNo = ?", invoiceNo))
        ' Only Remarks changes, so any change to the number or status would come from the save
        ' logic alone.
        invoice.Remarks = "read again"
        uow.CommitChanges()
        ' The SerialNo is read from RMISDocHeader, which shares its Oid with the invoice header
        ' row.
        Dim stored = books.Rows("select d.SerialNo, s.SerialNo from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid join tblConfRMISRevenueInvoiceStatus s on s.Oid = h.tblConfRMISRevenueInvoiceStatus where h.Oid = @p0", invoice.Oid)(0)
        ' After the second save the serial is still the same and the status is still 4.
        Assert.Equal({invoiceNo, 4L}, stored.Values.Select(Function(v) CLng(v)).ToArray())
    End Sub
End Class

Public Class RmisReceiptVoucherTests
    <Fact>
    Public Sub APaymentLineJustAddedToAVoucherCountsInNoTotalUntilItHasAPaymentMethod()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim voucher As New RMISReceiptVoucherH(uow)
        ' This line has payment method 0 and 50 as its local credit, which is what CashTotal sums.
        Dim cash As New RMISReceipVoucherD(uow) With {.PaymentMethod = New tblPaymentMethod(uow) With {.SerialNo = 0}, .LocalCrAmount = 50}
        cash.RMISReceiptVoucherH = voucher
        ' The second line has no payment method and no amount. It is in the collection, but it
        ' must stay out of both totals.
        Dim added As New RMISReceipVoucherD(uow)
        added.RMISReceiptVoucherH = voucher
        Assert.Equal(2, voucher.RMISReceipVoucherDs.Count)
        ' Only the first line's 50 is counted; the added line neither adds to it nor breaks the
        ' total.
        Assert.Equal(50.0, voucher.CashTotal)
        Assert.Equal(0.0, voucher.ChequesTotal)
    End Sub

    <Fact>
    Public Sub ADiscountOnADebtLineWithNoCurrencyYetTakesTheDiscountOffTheAmountToPay()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' No tblCurrency is set, so the discount works on local amounts alone: 500 minus 50 gives
        ' 450.
        Dim line As New RMISDBDetail(uow) With {.LocalTotalAmount = 500}
        line.DiscountValue = 50
        Assert.Equal(450.0, line.AmountToPaidAfterDiscount)
    End Sub

    <Fact>
    Public Sub AReceiptVoucherFromTheRevenueScreenPaysTheDebtAndItsTransferDebitsTheCashierAndCreditsTheReceivable()
        Dim books As New RmisBooks()
        ' The invoice is accepted before the screen opens, so its 200 debt is the ticked line.
        Dim invoiceNo As Long = books.AcceptedInvoice(200)
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim shown As DetailView = CType(RmisBooks.ShownBy(screen, "CReceiptVoucher"), DetailView)
        ' With the plain filter view, the receipt opens in this detail view. The hospital facts
        ' get a different id from their filter view.
        Assert.Equal("Municipilities_DetailView", shown.Id)
        Dim voucher As RMISReceiptVoucherH = CType(shown.CurrentObject, RMISReceiptVoucherH)
        ' The summation starts at the full amount of the one ticked debt, 200.
        Assert.Equal(200.0, voucher.RMISDBSuammation)
        Dim os As XPObjectSpace = CType(shown.ObjectSpace, XPObjectSpace)
        ' The cash line is created in the voucher's own session so it saves with the voucher. 150
        ' of the 200 is paid, leaving part of the debt open.
        Dim cash As New RMISReceipVoucherD(os.Session) With {.PaymentMethod = os.FindObject(Of tblPaymentMethod)(CriteriaOperator.Parse("SerialNo = 0")), .Amount = 150, .LocalCrAmount = 150}
        voucher.RMISReceipVoucherDs.Add(cash)
        ' The debt's AmountToPaid is set to the same 150 as the cash line, so the debt side and
        ' the payment side agree.
        voucher.RMISDBDetails(0).AmountToPaid = 150
        os.CommitChanges()

        ' The voucher's Committed handler (ObjectSaved_ViewController.ReceiptVoucherSaved) posts it so:
        Dim entry As Long = CLng(books.Rows("select max(SerialNo) from RMISDBDetail")(0).Values(0)) + 1
        Dim debt As RMISDBDetail = voucher.RMISDBDetails(0)
        ' Posts the debt side: user, customer, 150 paid, revenue, the debt row, its currency and
        ' rate, note number, document name, voucher serial, entry serial and 0.
        os.Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue(books.Db.User.Oid), New OperandValue(debt.CustomerName.Oid), New OperandValue(debt.AmountToPaid), New OperandValue(debt.RevenueName.Oid), New OperandValue(debt.Oid), New OperandValue(debt.tblCurrency.Oid), New OperandValue(debt.tblCurrency.RMISCurrencyRate), New OperandValue(debt.NoteNo), New OperandValue(debt.DocumentName), New OperandValue(voucher.SerialNo), New OperandValue(entry), New OperandValue(0))
        ' Posts the payment side from the cash line: amount, currency, payment method and rate,
        ' under the same voucher serial.
        os.Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue(books.Db.User.Oid), New OperandValue(voucher.Customer.Oid), New OperandValue(cash.Amount), New OperandValue(cash.Currency.Oid), New OperandValue(cash.PaymentMethod.Oid), New OperandValue(cash.Currency.RMISCurrencyRate), New OperandValue(voucher.SerialNo), New OperandValue(0), New OperandValue(cash.Oid))

        Dim paid = books.Rows("select InvoiceStatus, PrevPayment from RMISDBDetail where NoteNo = @p0 and DocumentName = 'Revenue Invoice' and TransactionType = 'D'", invoiceNo)(0)
        ' A part payment of 150 against 200 leaves InvoiceStatus 2 and records 150 as PrevPayment.
        Assert.Equal(2, CInt(paid.Values(0)))
        Assert.Equal(150.0, CDbl(paid.Values(1)))
        ' The invoice header's EnumProperty moves to 2 as well.
        Assert.Equal(2, CInt(books.Rows("select EnumProperty from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid where d.SerialNo = @p0", invoiceNo)(0).Values(0)))

        ' The transfer procedure takes the user, the description text and 0, as the invoice
        ' transfer does.
        os.Session.ExecuteSproc("RMISTransferNoramlReceiptVouchers", New OperandValue(books.Db.User.Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(0))
        Dim lines = books.Rows("select transactionType, tblAccount, LocalDrAmount, LocalCrAmount from tblJournalVoucherD order by SerialNo")
        ' The first line debits the cashier's Cash account and the second credits Receivables.
        Assert.Equal({books.Cash, books.Receivable}, lines.Select(Function(l) CType(l.Values(1), Guid)).ToArray())
        Assert.Equal({150.0, 0.0}, lines.Select(Function(l) CDbl(l.Values(2))).ToArray())
        Assert.Equal({0.0, 150.0}, lines.Select(Function(l) CDbl(l.Values(3))).ToArray())
        ' After the transfer, the voucher's status is the one with SerialNo 1.
        Assert.Equal(1L, books.Rows("select s.SerialNo from RMISReceiptVoucherH h join tblConfRMISReceiptVoucherStatus s on s.Oid = h.tblConfRMISReceiptVoucherStatus where h.Oid = @p0", voucher.Oid)(0).Values(0))
    End Sub
End Class

Public Class RmisNoteTests
    <Fact>
    Public Sub ACreditNoteSettlesTheDebtOnItsAccountLineAndItsCancellationGivesTheDebtBack()
        Dim books As New RmisBooks()
        Dim invoiceNo As Long = books.AcceptedInvoice(80)
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim shown As DetailView = CType(RmisBooks.ShownBy(screen, "CCreditNote"), DetailView)
        Dim note As tblRMISCreditNoteH = CType(shown.CurrentObject, tblRMISCreditNoteH)
        ' The note starts at the 80 of the ticked debt.
        Assert.Equal(80.0, note.DBSummation)
        Dim os As XPObjectSpace = CType(shown.ObjectSpace, XPObjectSpace)
        ' Each credit line gets Water income as its account before the save, and the second
        ' posting procedure passes line.Account.Oid for every line.
        For Each line As tblRMISCreditNoteD In note.tblRMISCreditNoteDs
            line.Account = os.GetObjectByKey(Of tblAccount)(books.Income)
        Next
        os.CommitChanges()
        ' Saving the note alone, before any procedure runs, already sets the debt's InvoiceStatus
        ' to 3.
        Assert.Equal(3, CInt(books.Rows("select InvoiceStatus from RMISDBDetail where NoteNo = @p0 and DocumentName = 'Revenue Invoice' and TransactionType = 'D'", invoiceNo)(0).Values(0)))

        ' As its Committed handler (ObjectSaved_ViewController.CreditNoteSaved) posts it:
        Dim entry As Long = CLng(books.Rows("select max(SerialNo) from RMISDBDetail")(0).Values(0)) + 1
        Dim debt As RMISDBDetail = note.RMISDBDetails(0)
        ' Posts the note against the debt: user, customer, dates, status, revenue, currency and
        ' rate, note number, document, note serial, amount, entry serial and the debt row.
        os.Session.ExecuteSproc("RMISCreditNoteSaved1", New OperandValue(books.Db.User.Oid), New OperandValue(note.tblRMISCustomer.Oid), New OperandValue(debt.NoteDate), New OperandValue(debt.InvoiceStatus), New OperandValue(debt.RevenueName.Oid), New OperandValue(debt.tblCurrency.Oid), New OperandValue(debt.tblCurrency.RMISCurrencyRate), New OperandValue(debt.NoteNo), New OperandValue(debt.DocumentName), New OperandValue(note.SerialNo), New OperandValue(debt.AmountToPaid), New OperandValue(entry), New OperandValue(debt.Oid))
        ' One call per note line posts that line's amount on its account.
        For Each line As tblRMISCreditNoteD In note.tblRMISCreditNoteDs
            os.Session.ExecuteSproc("RMISCreditNoteSaved2", New OperandValue(books.Db.User.Oid), New OperandValue(line.Amount), New OperandValue(line.Currency.Oid), New OperandValue(line.CurrencyRate), New OperandValue(note.SerialNo), New OperandValue(line.Account.Oid), New OperandValue(note.tblRMISCustomer.Oid))
        Next
        os.Session.ExecuteSproc("RMISTransferCreditNoteToFund", New OperandValue(books.Db.User.Oid), New OperandValue(note.SerialNo))
        Dim lines = books.Rows("select tblAccount, LocalDrAmount, LocalCrAmount from tblJournalVoucherD order by SerialNo")
        ' The credit note's voucher debits Water income and credits Receivables, the reverse of
        ' the invoice transfer.
        Assert.Equal({books.Income, books.Receivable}, lines.Select(Function(l) CType(l.Values(0), Guid)).ToArray())
        ' Debit and credit are added per line, so each line carries 80 on whichever side, and the
        ' balance check does not depend on the sides.
        Assert.Equal({80.0, 80.0}, lines.Select(Function(l) CDbl(l.Values(1)) + CDbl(l.Values(2))).ToArray())
        Assert.Equal(1L, books.Rows("select s.SerialNo from tblRMISCreditNoteH h join tblConfRMISCreditNoteStatus s on s.Oid = h.tblConfRMISCreditNoteStatus where h.Oid = @p0", note.Oid)(0).Values(0))

        ' Cancelling it (CancelCreditNote's OK) gives each debt back what the note paid:
        debt.Reload()
        ' The amount the note credited is read from its own C entry, matched by note serial,
        ' revenue, customer and CreditSerialNo.
        Dim credited As Double = CDbl(books.Rows("Select TotalAmount from RMISDBDetail where NoteNo = @p0 and DocumentName = 'Credit Note' and TransactionType = 'C' and RevenueName = @p1 and CustomerName = @p2 and CreditSerialNo = @p3", note.SerialNo, debt.RevenueName.Oid, note.tblRMISCustomer.Oid, debt.CreditSerialNo)(0).Values(0))
        ' The cancel call takes the debt serial, its previous payment, the credited amount, its
        ' status and its document name.
        os.Session.ExecuteSproc("RMISCancelCreditNote", New OperandValue(debt.SerialNo), New OperandValue(debt.PrevPayment), New OperandValue(credited), New OperandValue(debt.InvoiceStatus), New OperandValue(debt.DocumentName))
        Dim back = books.Rows("select InvoiceStatus, PrevPayment from RMISDBDetail where Oid = @p0", debt.Oid)(0)
        ' The debt returns to InvoiceStatus 1 with PrevPayment 0: 80 was credited and 80 was given
        ' back.
        Assert.Equal({1.0, 0.0}, back.Values.Select(Function(v) CDbl(v)).ToArray())
        ' The invoice header's EnumProperty returns to 1.
        Assert.Equal(1, CInt(books.Rows("select EnumProperty from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid where d.SerialNo = @p0", invoiceNo)(0).Values(0)))
    End Sub

    <Fact>
    Public Sub ADebitNoteReversesAPostedReceiptAsANewDebtAgainstTheCashier()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(60)
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim shown As DetailView = CType(RmisBooks.ShownBy(screen, "CReceiptVoucher"), DetailView)
        Dim voucher As RMISReceiptVoucherH = CType(shown.CurrentObject, RMISReceiptVoucherH)
        Dim os As XPObjectSpace = CType(shown.ObjectSpace, XPObjectSpace)
        ' The voucher is saved without a cash line, so the receipt covers the debt's full 60
        ' through its AmountToPaid.
        os.CommitChanges()
        Dim debt As RMISDBDetail = voucher.RMISDBDetails(0)
        ' Posts the receipt with rate 1.0 and entry serial 9, then the transfer makes it a posted
        ' receipt in the ledger.
        os.Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue(books.Db.User.Oid), New OperandValue(debt.CustomerName.Oid), New OperandValue(debt.AmountToPaid), New OperandValue(debt.RevenueName.Oid), New OperandValue(debt.Oid), New OperandValue(debt.tblCurrency.Oid), New OperandValue(1.0), New OperandValue(debt.NoteNo), New OperandValue(debt.DocumentName), New OperandValue(voucher.SerialNo), New OperandValue(9L), New OperandValue(0))
        os.Session.ExecuteSproc("RMISTransferNoramlReceiptVouchers", New OperandValue(books.Db.User.Oid), New OperandValue(" RMIS سندات قبض"), New OperandValue(0))

        ' The posted receipt, ticked on the revenue screen, becomes a debit note (CreateDebitNoteAction):
        Dim screenOs As XPObjectSpace = books.Db.NewObjectSpace()
        Dim filter As RMISFilterObject = screenOs.CreateObject(Of RMISFilterObject)()
        filter.Customer = screenOs.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        ' Every RMISDBDetail row in the space is loaded, not only CustomerData, and only Receipt
        ' Voucher rows are ticked.
        For Each line As RMISDBDetail In New CollectionSource(screenOs, GetType(RMISDBDetail)).List
            line.Selected = line.DocumentName = "Receipt Voucher"
        Next
        Dim noteView As DetailView = CType(RmisBooks.ShownBy(books.Show(screenOs, "RMISFilterObject_DetailView", filter, New CreateReceiptVoucherController()), "CreateDebitNoteAction"), DetailView)
        Dim note As tblRMISDebitNoteH = CType(noteView.CurrentObject, tblRMISDebitNoteH)
        ' The note's total is the 60 of the ticked receipt.
        Assert.Equal(60.0, note.TotalAmount)
        Dim noteOs As XPObjectSpace = CType(noteView.ObjectSpace, XPObjectSpace)
        noteOs.CommitChanges()
        ' As its Committed handler (ObjectSaved_ViewController.DebitNoteSaved) posts it:
        For Each line As tblRMISDebitNoteD In note.tblRMISDebitNoteDs
            noteOs.Session.ExecuteSproc("RMISDebitNoteSaved1", New OperandValue(books.Db.User.Oid), New OperandValue(note.SerialNo), New OperandValue(note.tblRMISCustomer.Oid), New OperandValue(line.CrRevenueName.Oid), New OperandValue(line.crAmount), New OperandValue(line.LocalcrAmount), New OperandValue(line.Currency.Oid), New OperandValue(line.CurrencyRate), New OperandValue(line.DocumentName), New OperandValue(line.NoteNo), New OperandValue(line.RMISDBDetails.Oid))
        Next
        ' The header call posts the note's total for the customer. Afterwards a new debit debt of
        ' 60 is open, as the next assert shows.
        noteOs.Session.ExecuteSproc("RMISDebitNoteSaved4", New OperandValue(books.Db.User.Oid), New OperandValue(note.SerialNo), New OperandValue(note.tblRMISCustomer.Oid), New OperandValue(note.TotalAmount))
        Assert.Equal(60.0, CDbl(books.Rows("select TotalAmount from RMISDBDetail where DocumentName = 'Debit Note' and TransactionType = 'D' and InvoiceStatus = 1 and CustomerName = @p0", books.Customer)(0).Values(0)))

        ' The note's Remarks are passed as the voucher description, and the query below finds the
        ' voucher by that same text.
        noteOs.Session.ExecuteSproc("RMISTransferDebitNoteToFund", New OperandValue(books.Db.User.Oid), New OperandValue(note.SerialNo), New OperandValue(note.Remarks))
        Dim lines = books.Rows("select d.tblAccount, d.LocalDrAmount, d.LocalCrAmount from tblJournalVoucherD d join tblJournalVoucherH h on h.Oid = d.tblJournalVoucherH where h.Description = @p0 order by d.SerialNo", note.Remarks)
        ' Receivables is debited and Cash is credited, the reverse of the receipt's transfer.
        Assert.Equal({books.Receivable, books.Cash}, lines.Select(Function(l) CType(l.Values(0), Guid)).ToArray())
        Assert.Equal({60.0, 0.0}, lines.Select(Function(l) CDbl(l.Values(1))).ToArray())
    End Sub

    <Fact>
    Public Sub ALineRemovedFromACreditNoteLeavesItAndKeepsItsNumber()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        Dim note As New tblRMISCreditNoteH(uow)
        Dim line As New tblRMISCreditNoteD(uow) With {.tblRMISCreditNoteH = note}
        ' Removing the line before any save empties the collection, and the line still keeps the
        ' SerialNo 1 it was given on creation.
        note.tblRMISCreditNoteDs.Remove(line)
        Assert.Empty(note.tblRMISCreditNoteDs)
        Assert.Equal(1L, line.SerialNo)
    End Sub

    <Fact>
    Public Sub ACreditNoteLineTakesItsAmountBeforeItHasANote()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        Dim line As New tblRMISCreditNoteD(uow)
        ' The amount can be set while the line has no note header, and it reads back unchanged.
        line.Amount = 40
        Assert.Equal(40.0, line.Amount)
    End Sub

    <Fact>
    Public Sub ACreditNoteLineWithNoCreditAmountWorksOutItsLocalDebit()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' The rate is set on the currency's CurrencyRate, not on RMISCurrencyRate.
        Dim line As New tblRMISCreditNoteD(uow) With {.Currency = New tblCurrency(uow) With {.NativeName = "USD", .CurrencyRate = 2}}
        line.DrAmount = 100
        ' The local debit is the debit divided by the rate: 100 / 2 = 50.
        Assert.Equal(50.0, line.LocalDrAmount)
    End Sub
End Class

Public Class RmisCancellationTests
    <Fact>
    Public Sub TransferringACancellationNoteCancelsItsDebtsAndTheirInvoicesAndReversesThemInTheLedger()
        Dim books As New RmisBooks()
        Dim invoiceNo As Long = books.AcceptedInvoice(45)
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The invoice is transferred before the note is made, so its debt is in the ledger when
        ' the cancellation reverses it.
        uow.ExecuteSproc("RMISTransferRevenueInvoices", New OperandValue(books.Db.User.Oid), New OperandValue(" RMIS فواتير دورية"), New OperandValue(0))
        Dim note As New RMISCancellationNoteH(uow) With {.Customer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer), .CancelationReason = "moved away"}
        ' Every debt the note offers for its customer is added. The single count asserted below
        ' shows the invoice's credit line is not offered.
        For Each debt As RMISDBDetail In note.AvailableDetails
            note.RMISDBDetails.Add(debt)
        Next
        uow.CommitChanges()
        Assert.Equal(1, note.RMISDBDetails.Count)

        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        ' The TransferCancellationNote action runs from a new object space on the saved note.
        RmisBooks.Execute(books.Show(os, "RMISCancellationNoteH_DetailView", os.GetObjectByKey(Of RMISCancellationNoteH)(note.Oid), New CreateReceiptVoucherController()), "TransferCancellationNote")

        Assert.Equal(1L, books.Rows("select s.SerialNo from RMISCancellationNoteH h join tblConfRMISCancellationNoteStatus s on s.Oid = h.tblConfRMISCancellationNoteStatus where h.Oid = @p0", note.Oid)(0).Values(0))
        ' The cancelled debt's invoice moves to status 3.
        Assert.Equal(3L, books.Rows("select s.SerialNo from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid join tblConfRMISRevenueInvoiceStatus s on s.Oid = h.tblConfRMISRevenueInvoiceStatus where d.SerialNo = @p0", invoiceNo)(0).Values(0))
        ' Both entries of the invoice, debit and credit, get TranferStatus 4.
        Assert.Equal({4L, 4L}, books.Rows("select TranferStatus from RMISDBDetail where DocumentName = 'Revenue Invoice' and NoteNo = @p0", invoiceNo).Select(Function(r) CLng(r.Values(0))).ToArray())
        ' The reversal voucher is found by its fixed description text.
        Dim reversal = books.Rows("select d.tblAccount, d.LocalDrAmount, d.LocalCrAmount from tblJournalVoucherD d join tblJournalVoucherH h on h.Oid = d.tblJournalVoucherH where h.Description = @p0 order by d.SerialNo", "إشعار إلغاء")
        ' Water income is debited and Receivables credited for 45, undoing the invoice transfer.
        Assert.Equal({books.Income, books.Receivable}, reversal.Select(Function(l) CType(l.Values(0), Guid)).ToArray())
        Assert.Equal({45.0, 0.0}, reversal.Select(Function(l) CDbl(l.Values(1))).ToArray())
    End Sub

    <Fact>
    Public Sub ACancellationNoteCancelsADebtOfARevenueThatIsNotPeriodicAndHasNoAgreement()
        Dim books As New RmisBooks()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.CreateObject(Of tblRMISRevenueInvoiceH)()
        invoice.tblRMISCustomer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        ' An in-patient invoice with a line that names the revenue but no agreement.
        invoice.RInvoiceType = InvoiceType.In_Patient
        Dim line As tblRMISRevenueInvoiceD = os.CreateObject(Of tblRMISRevenueInvoiceD)()
        line.tblRMISRevenueInvoiceH = invoice
        line.RevenueName = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        ' The revenue's status is changed in this object space, so the commit below saves it with
        ' the invoice.
        line.RevenueName.Revenue_Status = RevStatus.غير_دوري
        line.RevenueTotalAmount = 30
        ' The detail view is opened so that ObjectSaved_ViewController is active on it. Its save
        ' handling then runs on the commit below, and the invoice becomes a debt without
        ' AcceptBill.
        books.Show(os, "HospitalCreateInvoice_DetailView", invoice, New ObjectSaved_ViewController())
        os.CommitChanges()
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The hospital transfer procedure takes the user and 1.
        uow.ExecuteSproc("RMISTransferHospitalRevenueInvoices", New OperandValue(books.Db.User.Oid), New OperandValue(1))
        Dim note As New RMISCancellationNoteH(uow) With {.Customer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer), .CancelationReason = "charged twice"}
        ' Assert.Single fails unless exactly one debt is offered, and it returns that debt for
        ' adding.
        note.RMISDBDetails.Add(Assert.Single(note.AvailableDetails.Cast(Of RMISDBDetail)()))
        uow.CommitChanges()

        Dim noteOs As XPObjectSpace = books.Db.NewObjectSpace()
        RmisBooks.Execute(books.Show(noteOs, "RMISCancellationNoteH_DetailView", noteOs.GetObjectByKey(Of RMISCancellationNoteH)(note.Oid), New CreateReceiptVoucherController()), "TransferCancellationNote")
        Dim reversal = books.Rows("select d.LocalDrAmount, d.LocalCrAmount from tblJournalVoucherD d join tblJournalVoucherH h on h.Oid = d.tblJournalVoucherH where h.Description = @p0 order by d.SerialNo", "إشعار إلغاء")
        ' Each reversal line carries 30 on one side or the other.
        Assert.Equal({30.0, 30.0}, reversal.Select(Function(l) CDbl(l.Values(0)) + CDbl(l.Values(1))).ToArray())
    End Sub

    <Fact>
    Public Sub ACancellationNoteWhoseCustomerIsChangedKeepsNoEntryOfThePreviousCustomer()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(45)
        Dim uow As UnitOfWork = books.Db.NewSession()
        uow.ExecuteSproc("RMISTransferRevenueInvoices", New OperandValue(books.Db.User.Oid), New OperandValue(" RMIS فواتير دورية"), New OperandValue(0))
        Dim note As New RMISCancellationNoteH(uow) With {.Customer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer), .CancelationReason = "wrong customer"}
        note.RMISDBDetails.Add(Assert.Single(note.AvailableDetails.Cast(Of RMISDBDetail)()))
        ' The customer is swapped after the debt was added and before the commit.
        note.Customer = New tblRMISCustomer(uow) With {.NativeName = "Customer Two"}
        uow.CommitChanges()
        ' No stored entry points at the note afterwards, so the previous customer's debt did not
        ' stay on it.
        Assert.Empty(books.Rows("select Oid from RMISDBDetail where RMISCancellationNoteH = @p0", note.Oid))
    End Sub
End Class

Public Class RmisRequestTests
    <Fact>
    Public Sub AClaimFromTheRevenueScreenTakesTheTickedDebtsAndItsSaveMarksThemAsClaimed()
        Dim books As New RmisBooks()
        Dim invoiceNo As Long = books.AcceptedInvoice(300)
        ' A second invoice of 50 gives the screen a debt that must not be claimed.
        books.AcceptedInvoice(50)
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The customer type is set and committed before the filter is opened.
        uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer).Customer_Type = CustomerTypeEnum.جهة_تأمين
        uow.CommitChanges()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim filter As RMISFilterObject = os.CreateObject(Of RMISFilterObject)()
        filter.Customer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        For Each line As RMISDBDetail In filter.CustomerData
            ' Only the debit of the first invoice is ticked, by its NoteNo.
            line.Selected = line.TransactionType = "D"c AndAlso line.NoteNo = invoiceNo
        Next
        Dim shown As DetailView = CType(RmisBooks.ShownBy(books.Show(os, "RMISFilterObject_DetailView", filter, New CreateReceiptVoucherController()), "CRequestAction"), DetailView)
        Assert.Equal("tblRMISRequests_DetailView", shown.Id)
        Dim claim As tblRMISRequests = CType(shown.CurrentObject, tblRMISRequests)
        Assert.Equal(invoiceNo, Assert.Single(claim.RMISDBDetails).NoteNo)
        ' The claim total is a Decimal, so it is compared with 300D.
        Assert.Equal(300D, claim.TotalAmount)

        ' Showing the claim with ObjectSaved_ViewController makes the commit below run its save
        ' handling, which writes the claimed debt's Remarks.
        books.Show(shown.ObjectSpace, "tblRMISRequests_DetailView", claim, New ObjectSaved_ViewController())
        shown.ObjectSpace.CommitChanges()
        ' The claimed debt's Remarks are the fixed prefix followed by the claim's SerialNo.
        Assert.Equal("مطالبة رقم " & claim.SerialNo.ToString(), books.Rows("select Remarks from RMISDBDetail where NoteNo = @p0 and TransactionType = 'D'", invoiceNo)(0).Values(0))
        ' The unticked debt's Remarks stay DBNull, which the row returns as Nothing.
        Assert.Null(books.Rows("select Remarks from RMISDBDetail where NoteNo <> @p0 and TransactionType = 'D'", invoiceNo)(0).Values(0))

        ' UpdateRequestStatus sends the status chosen on the screen:
        CType(shown.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISUpdateRequestStatus", New OperandValue(books.Db.User.Oid), New OperandValue(claim.SerialNo), New OperandValue(RequestStatus.مرسلة))
        ' The status sent is stored as 1 in Request_Status.
        Assert.Equal(1, CInt(books.Rows("select Request_Status from tblRMISRequests where Oid = @p0", claim.Oid)(0).Values(0)))
    End Sub

    <Fact>
    Public Sub AClaimCountsTheDebtsOfAnInvoiceOnceWhenSeveralOfItsLinesAreTicked()
        Dim books As New RmisBooks()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.GetObjectByKey(Of tblRMISRevenueInvoiceH)(books.SaveInvoice(100))
        ' The second line is created in the same space as the invoice, so after the commit the
        ' invoice has two lines totalling 150.
        Dim second As tblRMISRevenueInvoiceD = os.CreateObject(Of tblRMISRevenueInvoiceD)()
        second.tblRMISRevenueInvoiceH = invoice : second.RevenueName = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        second.AGREEMENTNO = os.GetObjectByKey(Of RMIS_AGREEMENTS)(books.Agreement) : second.RevenueTotalAmount = 50
        invoice.tblRMISCustomer.Customer_Type = CustomerTypeEnum.جهة_تأمين
        os.CommitChanges()
        ' Accepting makes one debt per line. FilterScreen then ticks both of them, because both
        ' are debit lines.
        RmisBooks.Execute(books.Show(os, "RMIS_REVENUEINVOICEH_DetailView", invoice, New CreateReceiptVoucherController()), "AcceptBill")
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim claim As tblRMISRequests = CType(RmisBooks.ShownBy(screen, "CRequestAction").CurrentObject, tblRMISRequests)
        ' The claim totals 100 + 50 = 150, with each debt counted once.
        Assert.Equal(150D, claim.TotalAmount)
        Assert.Equal(2, claim.RMISDBDetails.Count)
    End Sub
End Class

Public Class RmisOpeningNoteTests
    <Fact>
    Public Sub OpeningNotesFromAFileAreLockedAsDebtsAndTransferredInOneOpeningJournalVoucher()
        Dim books As New RmisBooks()
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The serials are passed as text, the way the file's cells reach the procedure.
        Dim customerNo As String = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer).SerialNo.ToString()
        Dim revenueNo As String = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue).SerialNo.ToString()
        ' CreateStartingNotes sends each row of the file after its header, then the user:
        uow.ExecuteSproc("RMISInsertStartingNotes", New OperandValue(customerNo), New OperandValue(revenueNo), New OperandValue(""), New OperandValue(""), New OperandValue("1"), New OperandValue("250.75"), New OperandValue(books.Db.User.Oid))
        ' A null criteria returns the first note; only one exists.
        Dim note As RMIS_STARTING_NOTE_H = books.Db.NewSession().FindObject(Of RMIS_STARTING_NOTE_H)(Nothing)
        Assert.Equal(250.75, note.STARTING_BALANCE)
        Assert.Equal(books.Agreement, note.Agreement_No.Oid)
        ' A new note starts at the starting-note status with SerialNo 0.
        Assert.Equal(0L, note.tblConfRMISStartingNoteStatus.SerialNo)

        ' Acceptance turns the note into an open debit debt under DocumentName 'Openning Voucher'.
        uow.ExecuteSproc("RMISAcceptStartingNotes", New OperandValue(books.Db.User.Oid))
        Assert.Equal(1, CInt(books.Rows("select InvoiceStatus from RMISDBDetail where DocumentName = 'Openning Voucher' and TransactionType = 'D' and NoteNo = @p0", note.SerialNo)(0).Values(0)))
        ' The transfer's second result set carries the new voucher's serial in its first cell.
        Dim result = uow.ExecuteSproc("RMISTransferStartingNotesToFund", New OperandValue(books.Db.User.Oid))
        Dim voucher = books.JournalVouchers()(0)
        Assert.Equal(CLng(voucher.Values(0)), CLng(result.ResultSet(1).Rows(0).Values(0)))
        Assert.Equal(250.75, CDbl(voucher.Values(1)))
        ' The voucher type is read through BasicDefinitionObject, where its SerialNo is stored.
        ' The type is 0.
        Assert.Equal(0L, books.Rows("select t.SerialNo from tblJournalVoucherH h join BasicDefinitionObject t on t.Oid = h.tblJVoucherType")(0).Values(0))
        ' The transferred note moves to starting-note status 2.
        Assert.Equal(2L, books.Rows("select s.SerialNo from RMIS_STARTING_NOTE_H h join tblConfRMISStartingNoteStatus s on s.Oid = h.tblConfRMISStartingNoteStatus")(0).Values(0))
        ' Running the transfer a second time returns 1 in the same cell.
        Assert.Equal(1L, CLng(uow.ExecuteSproc("RMISTransferStartingNotesToFund", New OperandValue(books.Db.User.Oid)).ResultSet(1).Rows(0).Values(0)))
    End Sub
End Class

Public Class RmisPeriodicBillTests
    <Fact>
    Public Sub PeriodicBillsGiveEachActiveAgreementOfTheAreaAnInvoiceAtTheServicePriceThatIsAtOnceADebt()
        Dim books As New RmisBooks()
        Dim uow As UnitOfWork = books.Db.NewSession()
        Dim water As tblRMISRevenue = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        water.ServicePrice = 35
        ' A second agreement in the same area has AGREEMENT_STATUS False, and the single invoice
        ' asserted below shows it gets no bill.
        Dim stopped As New RMIS_AGREEMENTS(uow) With {.RMIS_CUSTOMER = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer), .REVENUE = water, .AREA_NAM = "East", .AGREEMENT_STATUS = False}
        uow.CommitChanges()
        ' The area list gives East once, even though two agreements share it.
        Assert.Equal({"East"}, New XPCollection(Of RMISAREANAME)(uow).Select(Function(a) a.AreaName).ToArray())

        ' BillsCreated, for one area of a revenue with no sub-revenues:
        uow.ExecuteSproc("CREATE_BILLS_ONE_AREAS", New OperandValue(books.Revenue), New OperandValue("East"), New OperandValue(books.Db.User.Oid))
        Dim invoices As New XPCollection(Of tblRMISRevenueInvoiceH)(books.Db.NewSession())
        Assert.Single(invoices)
        ' The invoice's total is the revenue's ServicePrice of 35.
        Assert.Equal(35.0, CDbl(invoices(0).TotalAmount))
        ' The bill is created at invoice status 1 and its debt is open at once, as the last assert
        ' checks.
        Assert.Equal(1L, invoices(0).tblConfRMISRevenueInvoiceStatus.SerialNo)
        Assert.Equal(books.Agreement, invoices(0).tblRMISRevenueInvoiceDs(0).AGREEMENTNO.Oid)
        Assert.Equal(35.0, CDbl(books.Rows("select TotalAmount from RMISDBDetail where NoteNo = @p0 and TransactionType = 'D' and InvoiceStatus = 1", invoices(0).SerialNo)(0).Values(0)))
    End Sub
End Class

Public Class RmisDistributionTests
    <Fact>
    Public Sub ABalanceDistributionSettlesTheCustomersDebtAndRaisesItOnTheOtherCustomerThroughTheIntermediateAccount()
        Dim books As New RmisBooks()
        Dim invoiceNo As Long = books.AcceptedInvoice(90)
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim intermediate As tblAccount = os.CreateObject(Of tblAccount)()
        ' Exactly one account is flagged as intermediate, and the asserts expect the distribution
        ' to use it.
        intermediate.IntermediateAccountRMIS = True
        Dim heir As tblRMISCustomer = os.CreateObject(Of tblRMISCustomer)()
        heir.NativeName = "Customer Two"
        ' The account and the heir are committed before the note is built, so the note refers to
        ' saved objects.
        os.CommitChanges()
        Dim note As RMISCustomerBalanceDistributionH = os.CreateObject(Of RMISCustomerBalanceDistributionH)()
        note.Customer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        note.Revenue = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        Dim debt As RMISDBDetail = os.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("NoteNo = ? And TransactionType = 'D'", invoiceNo))
        note.RMISDBDetails.Add(debt)
        Dim share As RMISCustomerBalanceDistributionD = os.CreateObject(Of RMISCustomerBalanceDistributionD)()
        share.Customer = heir
        ' The heir takes the whole 90, so the original debt is fully settled.
        share.Amount = 90
        note.RMISCustomerBalanceDistributionDs.Add(share)
        ' The note is shown with ObjectSaved_ViewController so that the commit runs the posting.
        ' Without the view the save would only store the note.
        books.Show(os, "RMISCustomerBalanceDistributionH_DetailView", note, New ObjectSaved_ViewController())
        os.CommitChanges()

        ' The distributed debt ends at InvoiceStatus 3.
        Assert.Equal(3, CInt(books.Rows("select InvoiceStatus from RMISDBDetail where Oid = @p0", debt.Oid)(0).Values(0)))
        Dim heirDebt = books.Rows("select TotalAmount, InvoiceStatus, Account from RMISDBDetail where CustomerName = @p0 and DocumentName = 'Debit Note' and TransactionType = 'D'", heir.Oid)(0)
        ' The heir gets a new debit-note debt of 90 on Receivables at status 1, with the matching
        ' credit on the intermediate account.
        Assert.Equal({90.0, 1.0}, heirDebt.Values.Take(2).Select(Function(v) CDbl(v)).ToArray())
        Assert.Equal(books.Receivable, heirDebt.Values(2))
        Assert.Equal(intermediate.Oid, books.Rows("select Account from RMISDBDetail where CustomerName = @p0 and DocumentName = 'Debit Note' and TransactionType = 'C'", heir.Oid)(0).Values(0))
        ' Ordering by TransactionType puts C before D. The original customer's credit note
        ' therefore credits Receivables and debits the intermediate account for 90 each.
        Dim settled = books.Rows("select Account, TotalAmount from RMISDBDetail where CustomerName = @p0 and DocumentName = 'Credit Note' order by TransactionType", books.Customer)
        Assert.Equal({books.Receivable, intermediate.Oid}, settled.Select(Function(r) CType(r.Values(0), Guid)).ToArray())
        Assert.Equal({90.0, 90.0}, settled.Select(Function(r) CDbl(r.Values(1))).ToArray())
    End Sub
End Class

Public Class RmisHospitalTests
    <Fact>
    Public Sub ASavedHospitalInvoiceIsAtOnceThePatientsDebt()
        Dim books As New RmisBooks()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.CreateObject(Of tblRMISRevenueInvoiceH)()
        invoice.tblRMISCustomer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        Dim line As tblRMISRevenueInvoiceD = os.CreateObject(Of tblRMISRevenueInvoiceD)()
        line.tblRMISRevenueInvoiceH = invoice
        line.RevenueName = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        line.RevenueTotalAmount = 70
        ' Showing the hospital view activates ObjectSaved_ViewController, so the commit alone
        ' makes the debt without AcceptBill.
        books.Show(os, "HospitalCreateInvoice_DetailView", invoice, New ObjectSaved_ViewController())
        os.CommitChanges()
        ' The debt is found by InvoiceOid because no acceptance step gives a serial to search by.
        Dim debt = books.Rows("select TotalAmount, InvoiceStatus, Account from RMISDBDetail where InvoiceOid = @p0 and TransactionType = 'D'", invoice.Oid)(0)
        Assert.Equal(70.0, CDbl(debt.Values(0)))
        Assert.Equal(1, CInt(debt.Values(1)))
        Assert.Equal(books.Receivable, debt.Values(2))
    End Sub

    <Fact>
    Public Sub MembersInvoicesGiveEveryMemberAPeriodicInvoiceOfTheAmount()
        Dim books As New RmisBooks()
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' Only this customer has a MemberNo and this type, and the procedure bills it and not the
        ' seeded customer.
        Dim member As New tblRMISCustomer(uow) With {.NativeName = "Member", .MemberNo = 7, .Customer_Type = CustomerTypeEnum.عضو}
        Dim bills As New RMIS_CREATE_BILLS(uow) With {.REVENUE = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue), .TotalAmount = 25, .Remark = "2026 dues"}
        ' The bills are set to the seeded default currency, the one with rate 1.
        bills.Currency = uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
        uow.CommitChanges()
        ' MembersStudentsInvoiceCreated, on the members' screen:
        uow.ExecuteSproc("RMISHospitalCreateMembersInvoices", New OperandValue(bills.REVENUE.Oid), New OperandValue(bills.TotalAmount), New OperandValue(bills.Currency.Oid), New OperandValue(bills.CRUser.Oid), New OperandValue(bills.Remark), New OperandValue(bills.Oid))
        ' A null criteria returns the first invoice; only the member's exists.
        Dim invoice As tblRMISRevenueInvoiceH = books.Db.NewSession().FindObject(Of tblRMISRevenueInvoiceH)(Nothing)
        Assert.Equal(member.Oid, invoice.tblRMISCustomer.Oid)
        Assert.Equal(InvoiceType.Members, invoice.RInvoiceType)
        Assert.Equal(1L, invoice.RTSerialNo)
        ' The members' debt entry is stored with Invoice_Type 3 and the full 25.
        Assert.Equal(25.0, CDbl(books.Rows("select TotalAmount from RMISDBDetail where InvoiceOid = @p0 and TransactionType = 'D' and Invoice_Type = 3", invoice.Oid)(0).Values(0)))
    End Sub

    <Fact>
    Public Sub AnOutPatientInvoiceIsPaidOnTheSpotByAnEmergencyReceiptOfItsTotal()
        Dim books As New RmisBooks()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.CreateObject(Of tblRMISRevenueInvoiceH)()
        invoice.tblRMISCustomer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        invoice.RInvoiceType = InvoiceType.Out_Patient
        Dim line As tblRMISRevenueInvoiceD = os.CreateObject(Of tblRMISRevenueInvoiceD)()
        line.tblRMISRevenueInvoiceH = invoice
        line.RevenueName = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        line.RevenueTotalAmount = 40
        ' The outpatient invoice is saved without an ObjectSaved view, so the procedure call below
        ' stands in its place here.
        os.CommitChanges()
        ' OutPatientInvoiceSaved: the invoice's receipt voucher, then its entries as the handler posts them.
        Dim receiptNo As Long = CLng(os.Session.ExecuteSproc("HospitalOutPatientRevenueInvoicses", New OperandValue(invoice.Oid), New OperandValue(books.Db.User.Oid)).ResultSet(1).Rows(0).Values(0))
        Dim voucher As RMISReceiptVoucherH = os.Session.FindObject(Of RMISReceiptVoucherH)(CriteriaOperator.Parse("SerialNo=?", receiptNo.ToString))
        Assert.Equal(ReceiptVoucherType.إيصال_طواريء, voucher.ReceiptType)
        Assert.Equal(40.0, voucher.RMISReceipVoucherDs(0).Amount)
        Dim debt As RMISDBDetail = os.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("NoteNo = ? and DocumentName = 'Revenue Invoice' and TransactionType = 'D'", invoice.SerialNo.ToString))
        ' The procedure leaves the invoice's debt paid at once.
        Assert.Equal(InvoiceStatus.مسدد, debt.InvoiceStatus)
        ' The next entry serial is one past the highest in RMISDBDetail, worked out before the
        ' postings.
        Dim entry As Long = CLng(books.Rows("select max(SerialNo) from RMISDBDetail")(0).Values(0)) + 1
        os.Session.ExecuteSproc("RECEIPT_VOUCHER2", New OperandValue(books.Db.User.Oid), New OperandValue(debt.CustomerName.Oid), New OperandValue(debt.NoteDate), New OperandValue(debt.InvoiceStatus), New OperandValue(debt.AmountToPaid), New OperandValue(debt.RevenueName.Oid), New OperandValue(debt.AgreementNo), New OperandValue(debt.tblCurrency.Oid), New OperandValue(debt.CurrencyRate), New OperandValue(debt.NoteNo), New OperandValue(debt.DocumentName), New OperandValue(voucher.SerialNo), New OperandValue(entry))
        Dim cash As RMISReceipVoucherD = voucher.RMISReceipVoucherDs(0)
        os.Session.ExecuteSproc("RECEIPT_VOUCHER_DETAIL1", New OperandValue(books.Db.User.Oid), New OperandValue(voucher.Customer.Oid), New OperandValue(cash.Amount), New OperandValue(cash.Currency.Oid), New OperandValue(cash.PaymentMethod.Oid), New OperandValue(cash.CurrencyRate), New OperandValue(voucher.SerialNo))
        Dim entries = books.Rows("select TransactionType, Account, TotalAmount, VoucherType from RMISDBDetail where DocumentName = 'Receipt Voucher' and NoteNo = @p0 order by TransactionType", voucher.SerialNo)
        ' Ordered by TransactionType: the credit entry first, then the debit.
        Assert.Equal({"C", "D"}, entries.Select(Function(r) CStr(r.Values(0))).ToArray())
        ' The receipt credits Receivables and debits the cashier's Cash, 40 each, and both entries
        ' carry VoucherType 5.
        Assert.Equal({books.Receivable, books.Cash}, entries.Select(Function(r) CType(r.Values(1), Guid)).ToArray())
        Assert.Equal({40.0, 40.0}, entries.Select(Function(r) CDbl(r.Values(2))).ToArray())
        Assert.Equal({5, 5}, entries.Select(Function(r) CInt(r.Values(3))).ToArray())
    End Sub

    <Fact>
    Public Sub AReceiptVoucherFromTheHospitalScreenOpensInTheHospitalFormForThePatientsTickedDebt()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(90)
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISHospitalFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim shown As DetailView = CType(RmisBooks.ShownBy(screen, "CReceiptVoucher"), DetailView)
        ' The hospital filter view opens its receipt in the hospital form rather than the one the
        ' plain screen uses.
        Assert.Equal("HospitalReceiptVoucherDetail_DetialView", shown.Id)
        Dim voucher As RMISReceiptVoucherH = CType(shown.CurrentObject, RMISReceiptVoucherH)
        ' The voucher's PatientNo is filled from the customer's SerialNo.
        Assert.Equal(voucher.Customer.SerialNo, voucher.PatientNo)
        Assert.Equal(90.0, voucher.RMISDBSuammation)
        ' The one ticked debt is offered at its full 90.
        Assert.Equal(90.0, voucher.RMISDBDetails.Single().AmountToPaid)
    End Sub

    <Fact>
    Public Sub AnAmountDiscountOfTheDebtsAgeBandIsTakenOffTheDebtOnTheHospitalVoucher()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(90)
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' An amount discount of the second kind, with one band from 0 to 30 worth 10.
        Dim discount As New RMIS_DISCOUNT_TYPES(uow) With {.DiscountType = DiscountTypes.مبلغ, .DiscountType2 = DiscountTypes2.خصم_فترة_تسديد}
        Dim band As New tblRMISDiscountSegments(uow) With {.RMIS_DISCOUNT_TYPES = discount, .FromValue = 0, .ToValue = 30, .Value = 10}
        uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer).DiscountType = discount
        ' The customer's discount type is committed before the screen opens, so the voucher reads
        ' it when it is built.
        uow.CommitChanges()
        Dim screen As Frame = books.FilterScreen(books.Db.NewObjectSpace(), "RMISHospitalFilterObject_DetailView", New CreateReceiptVoucherController())
        Dim voucher As RMISReceiptVoucherH = CType(RmisBooks.ShownBy(screen, "CReceiptVoucher").CurrentObject, RMISReceiptVoucherH)
        ' The debt was made the same day, so its age falls in the 0 to 30 band and takes the 10
        ' discount: 90 − 10 = 80.
        Assert.Equal(10.0, voucher.RMISDBDetails.Single().DiscountValue)
        Assert.Equal(80.0, voucher.RMISDBSuammation)
    End Sub
End Class

''' <summary>The revenue part's stored reports, opened by its actions and previewed.</summary>
Public Class RmisReportTests
    ''' <summary>Runs the action in the frame and returns what the report's preview listed.</summary>
    Private Shared Function Previewed(ByVal frame As Frame, ByVal actionId As String) As IList(Of String)
        ' the stored reports are read through the application's object spaces, as the reports module sets up
        DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportObjectSpaceProvider = New DevExpress.ExpressApp.ReportsV2.ApplicationReportObjectSpaceProvider(frame.Application)
        RmisBooks.Execute(frame, actionId)
        ' Preview windows the action opened are closed before their lines are read.
        DevExpress.XtraPrinting.Native.PreviewWindow.CloseAll()
        Return DevExpress.XtraPrinting.Native.PreviewWindow.LastLines
    End Function

    <Fact>
    Public Sub TheVoucherPrintListsTheNotesTheVoucherPaysAndTheirTotal()
        Dim books As New RmisBooks()
        Dim uow As UnitOfWork = books.Db.NewSession()
        Dim voucher As New RMISReceiptVoucherH(uow) With {.Customer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer)}
        Dim dollar As New tblCurrency(uow) With {.NativeName = "USD", .RMISCurrencyRate = 2}
        ' Two debts in a currency at rate 2, with 30 and 45.5 to pay on the same invoice number 7.
        For Each amount In {30.0, 45.5}
            voucher.RMISDBDetails.Add(New RMISDBDetail(uow) With {.CustomerName = voucher.Customer, .RevenueName = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue),
                .tblCurrency = dollar, .CurrencyRate = 2, .TotalAmount = 100, .AmountToPaid = amount, .TransactionType = "D"c, .NoteNo = 7, .DocumentName = "Revenue Invoice"})
        Next
        ' Saved in one commit, so both debts belong to the voucher before the report reads it.
        uow.CommitChanges()

        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim lines As IList(Of String) = Previewed(books.Show(os, "RMISReceiptVoucherH_DetailView", os.GetObjectByKey(Of RMISReceiptVoucherH)(voucher.Oid),
            New CreateReceiptVoucherController(), New DevExpress.ExpressApp.ReportsV2.ReportServiceController()), "ReceiptVoucherReport")
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportHeader]") AndAlso l.Contains("ReceiptNo: " & voucher.SerialNo) AndAlso l.Contains("Customer One"))
        ' Each debt prints one detail line naming the invoice and the revenue.
        Assert.Equal(2, lines.Where(Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("Revenue Invoice 7") AndAlso l.Contains("Water")).Count())
        ' The footer total is (30 + 45.5) × 2 = 151, formatted with n2 in the current culture.
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportFooter]") AndAlso l.Contains((151.0).ToString("n2")))
    End Sub

    <Fact>
    Public Sub TheOutPatientReceiptPrintListsTheVoucherAndItsCashPaymentOfTheTotal()
        Dim books As New RmisBooks()
        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim invoice As tblRMISRevenueInvoiceH = os.CreateObject(Of tblRMISRevenueInvoiceH)()
        invoice.tblRMISCustomer = os.GetObjectByKey(Of tblRMISCustomer)(books.Customer)
        invoice.RInvoiceType = InvoiceType.Out_Patient
        Dim line As tblRMISRevenueInvoiceD = os.CreateObject(Of tblRMISRevenueInvoiceD)()
        line.tblRMISRevenueInvoiceH = invoice
        line.RevenueName = os.GetObjectByKey(Of tblRMISRevenue)(books.Revenue)
        line.RevenueTotalAmount = 65
        os.CommitChanges()
        ' OutPatientInvoiceSaved: the invoice's receipt voucher, then its print as the handler loads it
        ' (its print prompt, a modal box, is not opened here)
        Dim receiptNo As Long = CLng(os.Session.ExecuteSproc("HospitalOutPatientRevenueInvoicses", New OperandValue(invoice.Oid), New OperandValue(books.Db.User.Oid)).ResultSet(1).Rows(0).Values(0))
        ' The stored report named RV238 is loaded directly, without the print prompt.
        Dim rd As DevExpress.Persistent.BaseImpl.ReportData = os.FindObject(Of DevExpress.Persistent.BaseImpl.ReportData)(New BinaryOperator("Name", "RV238"))
        Dim report As DevExpress.ExpressApp.Reports.XafReport = CType(rd.LoadReport(os), DevExpress.ExpressApp.Reports.XafReport)
        ' The filter limits the report to the receipt the procedure just made.
        report.FilterString = "SerialNo = " & receiptNo
        report.CreateDocument()
        Dim lines As IList(Of String) = report.Document.Lines
        ' The detail line shows the receipt's serial, the customer and the 65 total.
        Assert.Contains(lines, Function(l) l.StartsWith("[Detail]") AndAlso l.Contains("SerialNo: " & receiptNo) AndAlso l.Contains("NativeName: Customer One") AndAlso l.Contains("LocalTotalDetail: " & (65.0).ToString("n2")))
        Assert.Contains(lines, Function(l) l.Contains("[PaymentDetail]") AndAlso l.Contains("Amount: " & (65.0).ToString("n2")))
    End Sub

    <Fact>
    Public Sub TheHospitalCustomersStatementListsItsDebtAndPaymentToItsBalance()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(120)
        Dim uow As UnitOfWork = books.Db.NewSession()
        Dim debt As RMISDBDetail = uow.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("TransactionType = 'D'"))
        ' Posts a 50 receipt against the 120 debt, with rate 1.0, voucher serial 1, entry serial
        ' 99 and 6 as the last argument.
        uow.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue(books.Db.User.Oid), New OperandValue(books.Customer), New OperandValue(50.0), New OperandValue(books.Revenue),
            New OperandValue(debt.Oid), New OperandValue(uow.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True")).Oid), New OperandValue(1.0), New OperandValue(debt.NoteNo), New OperandValue(debt.DocumentName), New OperandValue(1), New OperandValue(99), New OperandValue(6))

        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        Dim lines As IList(Of String) = Previewed(books.Show(os, "tblRMISCustomer_DetailView", os.GetObjectByKey(Of tblRMISCustomer)(books.Customer),
            New CreateReceiptVoucherController(), New DevExpress.ExpressApp.ReportsV2.ReportServiceController()), "HospitalCustomerAccount")
        Dim entries = lines.Where(Function(l) l.StartsWith("[Detail]")).ToList()
        ' Two detail lines: the 120 debt, then the 50 payment.
        Assert.Equal(2, entries.Count)
        Assert.Contains("ToUserLocalAmount: " & (120.0).ToString("n2"), entries(0))
        Assert.Contains("FromUserLocalAmount: " & (50.0).ToString("n2"), entries(1))
        ' The balance is 120 − 50 = 70.
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportFooter]") AndAlso l.Contains("Balance: " & (70.0).ToString("n2")))
    End Sub

    <Fact>
    Public Sub TheWebCustomersStatementListsTheDebtsOfTheCustomerThatIsTheLoggedOnUser()
        Dim books As New RmisBooks()
        books.AcceptedInvoice(80)
        Dim uow As UnitOfWork = books.Db.NewSession()
        ' The customer row is inserted with the logged-on user's Oid as its key, so the report can
        ' find it as the current user's customer.
        uow.ExecuteQuery("insert into tblRMISCustomer (Oid, SerialNo, NativeName, OptimisticLockField) values (@p0, 9, N'Web customer', 0)", {"@p0"}, {books.Db.User.Oid})
        Dim web As tblRMISCustomer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Db.User.Oid)
        ' The web customer gets one open debt of 35, separate from the seeded customer's 80
        ' invoice.
        Dim debt As New RMISDBDetail(uow) With {.CustomerName = web, .RevenueName = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue), .TransactionType = "D"c,
            .InvoiceStatus = InvoiceStatus.غير_مسدد, .TotalAmount = 35, .LocalTotalAmount = 35, .NoteNo = 12, .NoteDate = Date.Today, .DocumentName = "Revenue Invoice"}
        uow.CommitChanges()

        Dim os As XPObjectSpace = books.Db.NewObjectSpace()
        ' The report is opened from the seeded customer's view, yet the header asserted below
        ' names the web customer, because the report follows the logged-on user.
        Dim lines As IList(Of String) = Previewed(books.Show(os, "tblRMISCustomer_DetailView", os.GetObjectByKey(Of tblRMISCustomer)(books.Customer),
            New CreateReceiptVoucherController(), New DevExpress.ExpressApp.ReportsV2.ReportServiceController()), "WebCustomerData")
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportHeader]") AndAlso l.Contains("Web customer"))
        ' Exactly one detail line appears: the web customer's debt 12, and not the seeded
        ' customer's invoice.
        Dim entry As String = Assert.Single(lines.Where(Function(l) l.StartsWith("[Detail]")))
        Assert.Contains("NoteNo: 12", entry)
        ' The balance is the single open debt of 35.
        Assert.Contains(lines, Function(l) l.StartsWith("[ReportFooter]") AndAlso l.Contains("Balance: " & (35.0).ToString("n2")))
    End Sub
End Class
