' Runs the billing cycle end to end against a catalog that BillingFixture sets up once for the
' class, with Billing's updater installing its SQL objects. Most tests start from NewService,
' which builds one service type with a two-segment tariff, a fee of 5, two customers with one
' agreement and counter each, and an open cycle. From there tests go one of two ways. Some call
' the stored procedures directly (reading lists, combining, billing, transfers). Others open
' detail views or lists in the program's windows and run Buttons_ViewController actions or Save.
' Each check reads its results through a new object space, so what it sees is what was saved, not
' what os has cached.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports Billing
Imports RMISSystem.Module
Imports Xunit

''' <summary>
''' The program on a new catalog, with Billing's SQL objects as its updater installs them from the
''' program's folder (the tests' folder here).
''' </summary>
Public Class BillingFixture
    Inherits MainWindowFixture

    ''' <summary>
    ''' The updater finds its SQL files relative to the current directory, so that directory is
    ''' switched to the test assembly's folder while the updater runs. The Finally block restores it
    ''' even if the update fails, so later tests are not affected.
    ''' </summary>
    Public Sub New()
        Dim folder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Dim os As XPObjectSpace = CType(App.CreateObjectSpace(), XPObjectSpace)
            ' The updater is created with the version 1.0 and run on the fixture application's own
            ' object space. The commit that follows stores whatever it created.
            Call New Billing.Updater(os, New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
            os.CommitChanges()
        Finally
            Environment.CurrentDirectory = folder
        End Try
    End Sub
End Class

''' <summary>The billing cycle's jobs, through Billing's controllers and the procedures they call.</summary>
Public Class BillingJobsTests
    Implements IClassFixture(Of BillingFixture)
    ''' <summary>
    ''' Shared by every test in the class, so all of them use the same application and catalog.
    ''' </summary>
    Private ReadOnly fixture As BillingFixture
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own os. The
    ''' catalog itself is shared, and data from earlier tests stays in it.
    ''' </summary>
    Private ReadOnly os As XPObjectSpace
    Private ReadOnly user As Guid

    Public Sub New(ByVal fixture As BillingFixture)
        Me.fixture = fixture
        os = NewSpace()
        ' Passed as the last argument to every stored procedure call. It requires the fixture to
        ' have a logged-on user whose id is a Guid.
        user = CType(SecuritySystem.CurrentUserId, Guid)
    End Sub

    Private Function NewSpace() As XPObjectSpace
        ' A fresh space has an empty cache, so objects read through it come from the database.
        ' Tests use one whenever they need to see what the procedures wrote.
        Return CType(fixture.App.CreateObjectSpace(), XPObjectSpace)
    End Function

    ''' <summary>
    ''' A service type whose consumption type charges 0.1 a unit up to 100 and 0.2 above, plus a fee
    ''' of 5; an agreement with a counter in the areas North and South; an open cycle.
    ''' </summary>
    Private Function NewService() As BIS_CYCLES
        ' Saving happens in stages. The service type is committed before the consumption type that
        ' refers to it. The consumption type is committed before its fee, segments and agreements
        ' are added.
        Dim service As BIS_SERVICES_TYPES = os.CreateObject(Of BIS_SERVICES_TYPES)()
        service.NativeName = "Electricity" : service.INTERVAL = 1 : service.MuliplicationFactor = 1
        service.REVENUE = os.CreateObject(Of tblRMISRevenue)()
        os.CommitChanges()
        Dim kind As BIS_CONSUMPTION_TYPES = os.CreateObject(Of BIS_CONSUMPTION_TYPES)()
        kind.NativeName = "Home" : kind.ServicesType = service : kind.INTERVAL_PERIOD = 1 : kind.UNIT = os.CreateObject(Of BIS_UNITS)()
        ' The currency is looked up among saved rows only, so the catalog must already hold a
        ' default currency.
        kind.CURRENCY_DESCP = os.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        os.CommitChanges()
        Dim fee As BIS_BILL_CONSTANTS = os.CreateObject(Of BIS_BILL_CONSTANTS)()
        fee.NativeName = "Fee" : fee.VALUE = 5 : fee.CALCULATE_IN_BILL = True : fee.CONSUMPTION_TYPES = kind
        ' The prices are stored as tenths so they fit an Integer array. {0,100,1} gives 0.1 a unit
        ' from 0 to 100, and {100,1000,2} gives 0.2 from 100 to 1000.
        For Each segment As Integer() In {New Integer() {0, 100, 1}, New Integer() {100, 1000, 2}}
            Dim s As BIS_CONSUMPTION_SEGMENTS = os.CreateObject(Of BIS_CONSUMPTION_SEGMENTS)()
            s.FROM_VALUE = segment(0) : s.TO_VALUE = segment(1) : s.PRICE = segment(2) / 10 : s.CONSUMPTION_TYPE = kind
        Next
        For Each area As String In {"North", "South"}
            Dim customer As BIS_CUSTOMER = os.CreateObject(Of BIS_CUSTOMER)()
            customer.NativeName = area & " customer" : customer.AreaName = area
            ' Each customer is committed before its agreement is built. The AREANAME lookup uses
            ' FindObject, which by default queries saved data only, so it runs after the customer
            ' has been stored.
            os.CommitChanges()
            Dim agreement As BIS_AGREEMENTS = os.CreateObject(Of BIS_AGREEMENTS)()
            agreement.SERVICE_TYPE = service : agreement.CONSUMPTION_TYPE = kind : agreement.BIS_CUSTOMER = customer : agreement.RANK = 1
            agreement.AREA_NAME = os.FindObject(Of AREANAME)(CriteriaOperator.Parse("AreaName = ?", area))
            Dim counter As BIS_COUNTERS = os.CreateObject(Of BIS_COUNTERS)()
            counter.COUNTER_NO = 1 : counter.MULTIPLICATION_FACTOR = 1 : counter.BIS_AGREEMENTSS = agreement
        Next
        Dim cycle As BIS_CYCLES = os.CreateObject(Of BIS_CYCLES)()
        ' The cycle number and dates are fixed values. Tests that need a second cycle for the same
        ' service type first close this one with a direct update.
        cycle.SERVICE_TYPE = service : cycle.CYCLE_NO = "11/2026" : cycle.FROM_DATE = #11/1/2026# : cycle.TO_DATE = #11/30/2026#
        os.CommitChanges()
        Return cycle
    End Function

    ''' <summary>A reading list of the cycle, filled as the Open action fills it (all areas, or one).</summary>
    Private Function NewList(ByVal cycle As BIS_CYCLES, ByVal area As String) As BIS_CREATE_READINGS
        Dim list As BIS_CREATE_READINGS = os.CreateObject(Of BIS_CREATE_READINGS)()
        list.SERVICE_TYPE = cycle.SERVICE_TYPE : list.ALL_AREAS = area Is Nothing : list.CYCLES = cycle
        ' The list is committed first because the procedure receives only its Oid and must find it
        ' in the database.
        os.CommitChanges()
        If area Is Nothing Then
            ' The all-areas procedure takes True as its first argument; the specific-area one
            ' takes the area's name instead. Both receive the service type, the list, the cycle
            ' number as text and the user.
            os.Session.ExecuteSproc("BillingCreateReadingsAllArea", New OperandValue(True), New OperandValue(cycle.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(cycle.CYCLE_NO), New OperandValue(user))
        Else
            os.Session.ExecuteSproc("BillingCreateReadingSpecificArea", New OperandValue(area), New OperandValue(cycle.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(cycle.CYCLE_NO), New OperandValue(user))
        End If
        Return list
    End Function

    Private Function Readings(ByVal space As XPObjectSpace, ByVal list As BIS_CREATE_READINGS) As IList(Of BIS_READINGS)
        ' Sorting by SerialNo makes the order stable for tests that index into the result. In
        ' NewService's data, index 0 is the North agreement and index 1 is South.
        Return space.GetObjects(Of BIS_READINGS)(CriteriaOperator.Parse("CREATE_READING = ?", list.Oid)).OrderBy(Function(r) r.SerialNo).ToList()
    End Function

    ''' <summary>A cycle whose list of all areas read 150 (North) and 50 (South) and is approved into bills.</summary>
    Private Function BilledCycle() As BIS_CREATE_READINGS
        Dim list As BIS_CREATE_READINGS = NewList(NewService(), Nothing)
        Dim space As XPObjectSpace = NewSpace()
        ' The readings are edited in their own space and committed, so the billing procedure sees
        ' the current readings in the database.
        Dim read As IList(Of BIS_READINGS) = Readings(space, list)
        read(0).CURRENT_READING = 150
        read(1).CURRENT_READING = 50
        space.CommitChanges()
        ' With the tariff of NewService: North 150 gives 100 × 0.1 + 50 × 0.2 + 5 = 25, and South
        ' 50 gives 50 × 0.1 + 5 = 10.
        os.Session.ExecuteSproc("BillingCreateEWBills", New OperandValue(list.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(list.CYCLES.Oid), New OperandValue(user))
        Return list
    End Function

    Private Function Bills(ByVal space As XPObjectSpace, ByVal cycle As BIS_CYCLES) As IList(Of BIS_BILL_HEADER)
        ' Bills are ordered by BILL_NO. Index 0 is taken as the bill of the first reading (North).
        Return space.GetObjects(Of BIS_BILL_HEADER)(CriteriaOperator.Parse("CYCLE_NO = ?", cycle.Oid)).OrderBy(Function(b) b.BILL_NO).ToList()
    End Function

    ''' <summary>A detail view of the object in its own window, as the program opens one.</summary>
    Private Function Show(ByVal viewId As String, ByVal space As IObjectSpace, ByVal obj As Object) As WinWindow
        ' The True argument asks for the view to be the root view that owns the space. The view
        ' opens in a new window sourced from the main window, and the last entry in App.Windows is
        ' returned as that new window.
        Dim view As DetailView = fixture.App.CreateDetailView(space, viewId, True, obj)
        fixture.App.ShowViewStrategy.ShowView(New ShowViewParameters(view) With {.TargetWindow = TargetWindow.NewWindow}, New ShowViewSource(fixture.App.MainWindow, Nothing))
        Return fixture.App.Windows.Last()
    End Function

    ''' <summary>The list of the navigation item in the main window, with the object selected in it.</summary>
    Private Function Choose(ByVal viewId As String, ByVal obj As Object) As ListView
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        ' The item is looked up by id under the "Billing" navigation group. Single throws if
        ' either the group or the item is missing or appears twice.
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "Billing").Items.Single(Function(i) i.Id = viewId))
        Dim list As ListView = CType(main.View, ListView)
        ' The selected object must belong to the list view's own object space, so it is fetched
        ' into that space first.
        list.SetSelection(New Object() {list.ObjectSpace.GetObject(obj)})
        Return list
    End Function

    <Fact>
    Public Sub ASavedNewCycleKeepsTheTariffOfItsServiceType()
        Dim service As BIS_SERVICES_TYPES = NewService().SERVICE_TYPE
        ' The open cycle that NewService created is marked closed, and its end date is moved to
        ' January. Without this, the new cycle could not be saved while another cycle of the same
        ' service type is open (BillingCycleTests shows a second cycle failing).
        os.Session.ExecuteQuery("update BIS_CYCLES set CSTATUS = 'c', TO_DATE = '2026-01-31' where SERVICE_TYPE = '" & service.Oid.ToString & "'")
        Dim space As XPObjectSpace = NewSpace()
        Dim cycle As BIS_CYCLES = space.CreateObject(Of BIS_CYCLES)()
        cycle.SERVICE_TYPE = space.GetObject(service)
        Dim window As WinWindow = Show("BIS_CYCLES_DetailView", space, cycle)
        Try
            ' The form is closed in Finally so a failed save does not leave its window open for
            ' the tests that follow.
            Assert.True(window.Save())
        Finally
            window.Form.Close()
        End Try
        ' CN is 2 because this is the service type's second cycle.
        Assert.Equal(2, cycle.CN)
        ' the consumption charge that BillingAddingNewConsumptionType gave the type, and the fee
        Assert.Equal(2, NewSpace().GetObjects(Of BIS_BILL_CONSTANTS_HISTORY)(CriteriaOperator.Parse("CYCLE_NO = ?", cycle.Oid)).Count)
        ' These are the segment prices of NewService, copied into the new cycle's history and
        ' sorted so their order does not matter.
        Assert.Equal(New Double() {0.1, 0.2}, NewSpace().GetObjects(Of BIS_CONSUMPTION_SEGMENTS_HISTORY)(CriteriaOperator.Parse("CYCLE_NO = ?", cycle.Oid)).Select(Function(s) s.PRICE).OrderBy(Function(p) p))
    End Sub

    <Fact>
    Public Sub ANewCounterTakesTheFirstStatusOfItsAgreementsServiceType()
        Dim service As BIS_SERVICES_TYPES = NewService().SERVICE_TYPE
        Dim water As BIS_SERVICES_TYPES = os.CreateObject(Of BIS_SERVICES_TYPES)()
        ' The other service type's status is committed before this service type's status exists,
        ' so it is the older of the two. The check shows the counter takes the status of its own
        ' service type, not the first status overall.
        os.CreateObject(Of BIS_COUNTERS_STATUS)().ServicesType = water ' another service type's first status, saved first
        os.CommitChanges()
        Dim active As BIS_COUNTERS_STATUS = os.CreateObject(Of BIS_COUNTERS_STATUS)()
        active.ServicesType = service
        Dim meter As BIS_COUNTERS_TYPES = os.CreateObject(Of BIS_COUNTERS_TYPES)()
        meter.ServicesType = service
        os.CommitChanges()
        Dim counter As BIS_COUNTERS = os.CreateObject(Of BIS_COUNTERS)()
        counter.COUNTER_TYPE = meter ' picked before its agreement
        counter.BIS_AGREEMENTSS = os.FindObject(Of BIS_AGREEMENTS)(CriteriaOperator.Parse("SERVICE_TYPE = ?", service.Oid))
        ' The meter is set again after the agreement. The assertion checks the status as it stands
        ' after this second assignment, once the agreement's service type is known.
        counter.COUNTER_TYPE = meter
        Assert.Same(active, counter.COUNTER_STATUS)
    End Sub

    <Fact>
    Public Sub ABillConstantKeepsTheNameGivenAfterItsServiceAccountWhenLoaded()
        Dim account As BIS_STP_SERVICE_ACCOUNTS = os.CreateObject(Of BIS_STP_SERVICE_ACCOUNTS)()
        account.NativeName = "Meter fee"
        Dim fee As BIS_BILL_CONSTANTS = os.CreateObject(Of BIS_BILL_CONSTANTS)()
        ' The name is set after the service account, so it differs from the account's name.
        ' Reloading in a new space checks that loading does not replace the name.
        fee.SERVICE_ACCOUNT = account : fee.NativeName = "Meter fee B"
        os.CommitChanges()
        Assert.Equal("Meter fee B", NewSpace().GetObject(fee).NativeName)
    End Sub

    <Fact>
    Public Sub AgreementsTakeTheAreasOfTheCustomersAndAreNumberedPerServiceType()
        Dim cycle As BIS_CYCLES = NewService()
        Dim agreements As IList(Of BIS_AGREEMENTS) = NewSpace().GetObjects(Of BIS_AGREEMENTS)(CriteriaOperator.Parse("SERVICE_TYPE = ?", cycle.SERVICE_TYPE.Oid)).OrderBy(Function(a) a.AGREEMENT_ID).ToList()
        ' The agreements were created North first, then South, so they are numbered 1 and 2 within
        ' their service type.
        Assert.Equal(New Integer() {1, 2}, agreements.Select(Function(a) a.AGREEMENT_ID))
        Assert.Equal(New String() {"North", "South"}, agreements.Select(Function(a) a.AREA_NAME.AreaName))
    End Sub

    <Fact>
    Public Sub ReadingListsOfOneAreaAndOfAllAreasTakeEachAgreementOnceFromItsLastReading()
        Dim cycle As BIS_CYCLES = NewService()
        ' The North list is made first and takes North's agreement. The all-areas list made after
        ' it gets only South, so each agreement appears in one list of the cycle.
        Dim north As BIS_CREATE_READINGS = NewList(cycle, "North")
        Dim rest As BIS_CREATE_READINGS = NewList(cycle, Nothing)
        Dim space As XPObjectSpace = NewSpace()
        Assert.Equal("North", Readings(space, north).Single().AreaName)
        Assert.Equal("South", Readings(space, rest).Single().AreaName)
        ' South's agreement has no earlier reading, so its previous reading is 0.
        Assert.Equal(0, Readings(space, rest).Single().PREVIOUS_READING)
    End Sub

    <Fact>
    Public Sub ApprovedReadingsAreBilledBySegmentsAndConstantsAndUnreadOnesAreCombinedIntoTheNextCycle()
        Dim list As BIS_CREATE_READINGS = NewList(NewService(), Nothing)
        Dim space As XPObjectSpace = NewSpace()
        Readings(space, list)(0).CURRENT_READING = 150
        space.CommitChanges()
        ' Only North has been read. Combining gives the unread South reading a consumption of 0
        ' and the status and change values checked next.
        os.Session.ExecuteSproc("BillingCombineReadings", New OperandValue(list.Oid), New OperandValue(user))
        Dim unread As BIS_READINGS = Readings(NewSpace(), list)(1)
        Assert.Equal({0, 3, 1}, {unread.CONSUMPTION_AMOUNT, unread.ReadingStatus, unread.ReadingChanged})
        os.Session.ExecuteSproc("BillingCreateEWBills", New OperandValue(list.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(list.CYCLES.Oid), New OperandValue(user))
        ' 100 × 0.1 + 50 × 0.2 and the fee of 5; the unread one the fee alone
        Assert.Equal(New Decimal() {25D, 5D}, Bills(NewSpace(), list.CYCLES).Select(Function(b) b.TOTAL_AMOUNT))
        ' After billing, the list's PSTATUS is 'c'.
        Assert.Equal("c"c, NewSpace().GetObject(list).PSTATUS)
    End Sub

    <Fact>
    Public Sub AnEditedReadingCancelsItsBillAndItsNewReadingGetsAnIndividualBill()
        Dim list As BIS_CREATE_READINGS = BilledCycle()
        Dim reading As BIS_READINGS = Readings(os, list)(0)
        ' The lists are opened in turn, each with its object selected: the reading lists, then a
        ' reading, then the cycle. The EditReading action runs only after that.
        Choose("BILLING_ELECTRICITY_CREATE_READINGS_ListView", list)
        Choose("BILLING_READINGS_ListView", reading)
        Dim cycles As ListView = Choose("BILLING_ELECTRICITY_CYCLES_ListView", list.CYCLES)
        CType(cycles.Frame.GetController(Of Buttons_ViewController)().Actions("EditReading"), DevExpress.ExpressApp.Actions.SimpleAction).DoExecute()
        ' The action opens the note in a new window, taken as the last window open.
        Dim note As WinWindow = fixture.App.Windows.Last()
        Try
            CType(note.View.CurrentObject, BIS_EDIT_READING_NOTE).NEW_READING = 120
            CType(note.GetController(Of Buttons_ViewController)().Actions("SaveAction"), DevExpress.ExpressApp.Actions.SimpleAction).DoExecute()
        Finally
            note.Form.Close()
        End Try
        Dim space As XPObjectSpace = NewSpace()
        ' Bill 0 is North's original bill, for 150 units.
        Assert.Equal(BSTATUS.ملغاة, Bills(space, list.CYCLES)(0).BILL_STATUS)
        Dim edited As BIS_READINGS = Readings(space, list).Last()
        ' The edited reading is added as a new reading and sorts last. Its consumption equals its
        ' reading of 120, so it is counted from 0.
        Assert.Equal({120, 120}, {edited.CURRENT_READING, edited.CONSUMPTION_AMOUNT})
        os.Session.ExecuteSproc("BillingCreateIndividualBill", New OperandValue(list.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(list.CYCLES.Oid), New OperandValue(user), New OperandValue(edited.Oid))
        ' 100 × 0.1 + 20 × 0.2 + the fee of 5 = 19.
        Assert.Equal(19D, Bills(NewSpace(), list.CYCLES).Last().TOTAL_AMOUNT)
    End Sub

    <Fact>
    Public Sub AnEditedCounterGivesItsReadingTheNewPreviousReading()
        Dim list As BIS_CREATE_READINGS = NewList(NewService(), Nothing)
        Dim space As XPObjectSpace = NewSpace()
        Dim edit As BIS_EDIT_COUNTER = space.CreateObject(Of BIS_EDIT_COUNTER)()
        edit.ServiceType = space.GetObject(list.SERVICE_TYPE) : edit.Cycle = space.GetObject(list.CYCLES)
        ' The counter edit is saved through the view's SaveAction rather than window.Save. The
        ' check then expects 40 as the reading's previous reading.
        edit.Reading = Readings(space, list)(0) : edit.NewReading = 40
        Dim window As WinWindow = Show("BIS_EDIT_COUNTER_DetailView", space, edit)
        Try
            CType(window.GetController(Of Buttons_ViewController)().Actions("SaveAction"), DevExpress.ExpressApp.Actions.SimpleAction).DoExecute()
        Finally
            window.Form.Close()
        End Try
        Assert.Equal(40, Readings(NewSpace(), list)(0).PREVIOUS_READING)
    End Sub

    <Fact>
    Public Sub AClosedCycleGoesToRevenueAsInvoicesAndDebtsAndToTheFundAsOneBalancedVoucher()
        Dim list As BIS_CREATE_READINGS = BilledCycle()
        Dim cycle As BIS_CYCLES = list.CYCLES
        os.Session.ExecuteSproc("BillingTransferBillsToRMIS", New OperandValue(cycle.SERVICE_TYPE.Oid), New OperandValue(cycle.Oid), New OperandValue(user))
        ' Both transfers run in this order, each for the whole cycle; the procedure name is used
        ' exactly as it is spelled in the catalog.
        os.Session.ExecuteSproc("BillingTrnasferBillsToFund", New OperandValue(cycle.SERVICE_TYPE.Oid), New OperandValue(cycle.Oid), New OperandValue(user))
        Dim space As XPObjectSpace = NewSpace()
        Dim customers As Guid() = Bills(space, cycle).Select(Function(b) b.CUSTOMERS.Oid).ToArray()
        ' The invoices are found through the customers of the cycle's bills and sorted by amount:
        ' South's 10, then North's 25.
        Dim invoices = space.GetObjects(Of tblRMISRevenueInvoiceH)(New InOperator("tblRMISCustomer", customers)).OrderBy(Function(i) i.TotalAmount).ToList()
        Assert.Equal(New Decimal() {10D, 25D}, invoices.Select(Function(i) i.TotalAmount.Value))
        Dim debts = space.GetObjects(Of RMISDBDetail)(New InOperator("InvoiceOid", invoices.Select(Function(i) i.Oid).ToArray()))
        ' The debit rows add up to 25 + 10 = 35, the cycle's total.
        Assert.Equal(35.0, debts.Where(Function(d) d.TransactionType = "D"c).Sum(Function(d) d.TotalAmount))
        ' All debts are assumed to point to one fund voucher, so the first debt's FundJVoucherNo
        ' is enough to find it.
        Dim voucher As FundAccountingSys.Module.tblJournalVoucherH = space.FindObject(Of FundAccountingSys.Module.tblJournalVoucherH)(CriteriaOperator.Parse("SerialNo = ?", debts.First().FundJVoucherNo))
        ' The voucher balances: debits and credits each total 35.
        Assert.Equal({35.0, 35.0}, {voucher.tblJournalVoucherDs.Sum(Function(d) d.LocalDrAmount), voucher.tblJournalVoucherDs.Sum(Function(d) d.LocalCrAmount)})
        Assert.Equal({"t"c, "t"c}, {space.GetObject(cycle).TRANSFERVal, space.GetObject(cycle).TRANSFER_TO_FUND})
    End Sub

    <Fact>
    Public Sub AChangeReadingNotePutsTheDifferenceOfItsBillsChargeOnTheCustomersAccount()
        Dim list As BIS_CREATE_READINGS = BilledCycle()
        Dim space As XPObjectSpace = NewSpace()
        Dim bill As BIS_BILL_HEADER = Bills(space, list.CYCLES)(0)
        Dim note As BIS_CHANGE_READING_NOTE = space.CreateObject(Of BIS_CHANGE_READING_NOTE)()
        note.ServiceType = bill.SERVICE_TYPE : note.Cycle = bill.CYCLE_NO : note.Customer = bill.CUSTOMERS : note.Agreement = bill.AGREEMENT_NO
        ' Bill 0 is North's bill: 150 units, 25 in total, of which 20 is the consumption charge
        ' after the fee of 5.
        note.Bill = bill : note.NewCurrentReading = 180
        Dim window As WinWindow = Show("BIS_CHANGE_READING_NOTE_DetailView", space, note)
        Try
            Assert.True(window.Save())
        Finally
            window.Form.Close()
        End Try
        ' 30 more units at the bill's 20 / 150 a unit
        Dim debitNote As tblRMISDebitNoteH = NewSpace().FindObject(Of tblRMISDebitNoteH)(CriteriaOperator.Parse("tblRMISCustomer = ?", bill.CUSTOMERS.Oid))
        ' The difference is charged at the bill's average price, not by segments. 30 units × 20 /
        ' 150 = 4. The tolerance of 6 decimal places allows for the rounding of Double values.
        Assert.Equal(4.0, debitNote.TotalAmount, 6)
    End Sub

    <Fact>
    Public Sub AChangeReadingNoteOfABillWithoutConsumptionHasNoPrice()
        Dim list As BIS_CREATE_READINGS = NewList(NewService(), Nothing)
        ' Nothing has been read, so after combining every bill is the fee of 5 alone.
        os.Session.ExecuteSproc("BillingCombineReadings", New OperandValue(list.Oid), New OperandValue(user))
        os.Session.ExecuteSproc("BillingCreateEWBills", New OperandValue(list.SERVICE_TYPE.Oid), New OperandValue(list.Oid), New OperandValue(list.CYCLES.Oid), New OperandValue(user))
        Dim space As XPObjectSpace = NewSpace()
        Dim note As BIS_CHANGE_READING_NOTE = space.CreateObject(Of BIS_CHANGE_READING_NOTE)()
        note.NewCurrentReading = 30
        ' The reading is set before the bill, so the figures are checked as they stand after the
        ' bill is assigned. With no consumption on the bill there is no charge per unit to scale,
        ' and both are expected to be 0.
        note.Bill = Bills(space, list.CYCLES)(0)
        Assert.Equal({0.0, 0.0}, {note.ConsumptionPrice, note.TotalAmount})
    End Sub

    <Fact>
    Public Sub AChangeCounterNoteSavedAgainReplacesTheCounterOnce()
        Dim service As BIS_SERVICES_TYPES = NewService().SERVICE_TYPE
        ' The statuses are committed one at a time, so the active status (1) is saved before the
        ' replaced one (2).
        os.CreateObject(Of BIS_COUNTERS_STATUS)().ServicesType = service ' 1: active
        os.CommitChanges()
        os.CreateObject(Of BIS_COUNTERS_STATUS)().ServicesType = service ' 2: replaced
        Dim meter As BIS_COUNTERS_TYPES = os.CreateObject(Of BIS_COUNTERS_TYPES)()
        meter.ServicesType = service
        os.CommitChanges()
        Dim space As XPObjectSpace = NewSpace()
        Dim note As CHANGE_COUNTER_NOTE = space.CreateObject(Of CHANGE_COUNTER_NOTE)()
        note.AGREEMENT = space.FindObject(Of BIS_AGREEMENTS)(CriteriaOperator.Parse("SERVICE_TYPE = ?", service.Oid))
        note.NEW_COUNTER = space.GetObject(meter)
        Dim window As WinWindow = Show("CHANGE_COUNTER_NOTE_DetailView", space, note)
        Try
            Assert.True(window.Save())
            ' The note is changed and saved again in the same window. The count below shows the
            ' second save does not add another counter.
            note.NOTE_DATE = Today.AddDays(-1) ' corrected and saved again
            Assert.True(window.Save())
        Finally
            window.Form.Close()
        End Try
        Dim counters As IEnumerable(Of BIS_COUNTERS) = NewSpace().GetObjects(Of BIS_COUNTERS)(CriteriaOperator.Parse("BIS_AGREEMENTSS = ?", note.AGREEMENT.Oid)).OrderBy(Function(c) c.COUNTER_NO)
        ' Counter 1, the original, ends with status 2 (replaced). The new counter ends with status
        ' 1 (active). The two-element expectation also shows the agreement has exactly two
        ' counters.
        Assert.Equal({2, 1}, counters.Select(Function(c) c.COUNTER_STATUS.COUNTER_NO))
    End Sub

    <Fact>
    Public Sub ACounterIsEditedOnAReadingWhoseAgreementHasNoCounter()
        Dim list As BIS_CREATE_READINGS = NewList(NewService(), Nothing)
        Dim space As XPObjectSpace = NewSpace()
        Dim reading As BIS_READINGS = Readings(space, list)(0)
        ' The reading's agreement loses its only counter before the edit. The check shows the
        ' previous reading is still set.
        space.Delete(space.FindObject(Of BIS_COUNTERS)(CriteriaOperator.Parse("BIS_AGREEMENTSS = ?", reading.AGREEMENT_NO.Oid)))
        space.CommitChanges()
        Dim edit As BIS_EDIT_COUNTER = space.CreateObject(Of BIS_EDIT_COUNTER)()
        edit.ServiceType = reading.SERVICE_TYPE : edit.Cycle = space.GetObject(list.CYCLES)
        edit.Reading = reading : edit.NewReading = 40
        Dim window As WinWindow = Show("BIS_EDIT_COUNTER_DetailView", space, edit)
        Try
            CType(window.GetController(Of Buttons_ViewController)().Actions("SaveAction"), DevExpress.ExpressApp.Actions.SimpleAction).DoExecute()
        Finally
            window.Form.Close()
        End Try
        Assert.Equal(40, Readings(NewSpace(), list)(0).PREVIOUS_READING)
    End Sub
End Class

''' <summary>The electricity subscribers' import on the prepaid agreements' list (prepaid system).</summary>
Public Class BillingPrepaidImportTests
    Implements IClassFixture(Of ImportFixture)
    Private ReadOnly fixture As ImportFixture

    Public Sub New(ByVal fixture As ImportFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ASubscriberWhoseOldNumberMixesLettersAndDigitsIsImportedAndTheImportGoesOn()
        ' Builds an outside table of two subscribers. The first has an old number of letters and
        ' digits ('A12'), the second a plain number ('55'). The returned string is handed to the
        ' settings below.
        Dim prepaid As String = ImportFixture.OutsideSystem(
            "create table ABN_ABONE (ABONE_ID NUMBER, ABONE_DURUM VARCHAR2(1), KAYIT_TARIH DATE, ESKI_ABONE_NO VARCHAR2(20), KULLANICI_KOD VARCHAR2(20))",
            "insert into ABN_ABONE values (3001, 'A', '2026-11-01 09:00:00', 'A12', 'U7')",
            "insert into ABN_ABONE values (3002, 'A', '2026-11-02 09:00:00', '55', 'U7')")
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        ' The electricity revenue must be set in the settings before the import runs.
        fixture.Settings(os, prepaid).ElectricityRevenue = ImportFixture.Revenue(os, 20, "Electricity")
        os.CommitChanges()
        fixture.ShowList(GetType(BIS_PREPAYMENT_AGREEMENTS))
        fixture.Run("ImportPrePaymentAgreements")
        ' Both rows arrive with their ABONE_ID as SystemAgreementNo, in SerialNo order. So the row
        ' with the mixed old number neither was skipped nor stopped the one after it.
        Assert.Equal({"3001", "3002"}, fixture.Rows("select SystemAgreementNo from BIS_PREPAYMENT_AGREEMENTS order by SerialNo"))
    End Sub
End Class
