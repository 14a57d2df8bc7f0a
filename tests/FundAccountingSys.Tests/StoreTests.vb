' Drives the store module's documents through the running application: purchase voucher and
' invoice totals, approval actions that move documents through their statuses and give them final
' numbers, database procedures that divide orders, fill inventory vouchers and post price changes,
' and the modal price dialog. StoreFixture prepares one application and database that every
' StoreJobsTests test shares, so documents from earlier tests remain and expected numbers are
' computed from the current maximum. A test builds data in os, opens the document in its own
' window with Show, runs an action through Offered, closes the window in Finally and checks the
' outcome through Reloaded.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports Store
Imports Xunit

Public Class PurchaseVoucherTests
    <Fact>
    Public Sub TotalLeavesOutCancelledLines()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' The voucher and its lines are built in an unsaved unit of work, so the total is worked
        ' out on the objects in memory.
        Dim v As New PurchaseVoucherH(uow)
        Dim kept As New PurchaseVoucherD(uow) With {.PurchaseVoucherH = v, .Quantity = 3, .UnitPrice = 100}
        Dim cancelled As New PurchaseVoucherD(uow) With {.PurchaseVoucherH = v, .Quantity = 1, .UnitPrice = 80, .Cancel = True}
        ' Only the kept line counts: 3 × 100 = 300, whereas the cancelled 1 × 80 would make it
        ' 380.
        Assert.Equal(300.0, v.TotalAmount)
    End Sub
End Class

''' <summary>
''' The program on a new catalog, logged on as the clerk, with the procedures the store's and the
''' core's updaters install from the program's folder (the tests' folder here).
''' </summary>
Public Class StoreFixture
    Inherits MainWindowFixture

    Public Sub New()
        ' The caller's working directory is kept and the process is pointed at the test binaries'
        ' folder, where the procedure files are read from; Finally restores it even if an updater
        ' throws.
        Dim folder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' Both updaters share this object space, the core's running before the store's, and
            ' one CommitChanges saves what they created.
            Dim os As XPObjectSpace = CType(App.CreateObjectSpace(), XPObjectSpace)
            Call New FundAccountingSys.Module.Updater(os, New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
            Call New Store.Updater(os, New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
            os.CommitChanges()
        Finally
            Environment.CurrentDirectory = folder
        End Try
    End Sub
End Class

''' <summary>The store's jobs, through Store's controllers and the procedures they call.</summary>
Public Class StoreJobsTests
    Implements IClassFixture(Of StoreFixture)
    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so os is new for every test, while
    ''' the fixture and its database are shared by all of them.
    ''' </summary>
    Private ReadOnly fixture As StoreFixture
    Private ReadOnly os As XPObjectSpace

    Public Sub New(ByVal fixture As StoreFixture)
        Me.fixture = fixture
        os = NewSpace()
    End Sub

    Private Function NewSpace() As XPObjectSpace
        Return CType(fixture.App.CreateObjectSpace(), XPObjectSpace)
    End Function

    ''' <summary>A store room and an item kept in it, with an opening balance there.</summary>
    Private Function NewItem(ByVal name As String, ByVal price As Double, ByVal room As StoreRoom, ByVal quantity As Double) As ItemH
        Dim item As ItemH = os.CreateObject(Of ItemH)()
        item.NativeName = name : item.UnitPrice = price
        Dim row As ItemD = os.CreateObject(Of ItemD)()
        row.ItemH = item : row.StoreRoom = room
        ' The item and its row are stored first; the opening transaction is created and saved in a
        ' second commit.
        os.CommitChanges()
        Dim opening As ItemTrans = os.CreateObject(Of ItemTrans)()
        opening.ItemH = item : opening.ItemD = row : opening.StoreRoom = room : opening.Quantity = quantity
        os.CommitChanges()
        Return item
    End Function

    Private Function NewRoom(ByVal name As String) As StoreRoom
        Dim room As StoreRoom = os.CreateObject(Of StoreRoom)()
        room.NativeName = name
        os.CommitChanges()
        Return room
    End Function

    ''' <summary>The object's detail view in its own window, as opening it from its list does.</summary>
    Private Function Show(ByVal obj As Object) As WinWindow
        ' Each window gets its own object space, so what it saves is kept apart from os and from
        ' other windows.
        Dim space As XPObjectSpace = NewSpace()
        Dim view As DetailView = fixture.App.CreateDetailView(space, space.GetObject(obj))
        fixture.App.ShowViewStrategy.ShowView(New ShowViewParameters(view) With {.TargetWindow = TargetWindow.NewWindow}, New ShowViewSource(fixture.App.MainWindow, Nothing))
        ' The window just opened is taken as the last one in the application's list.
        Return fixture.App.Windows.Last()
    End Function

    ''' <summary>The action as the window's tool bar offers it: shown and enabled.</summary>
    Private Function Offered(ByVal window As WinWindow, ByVal id As String) As SimpleAction
        ' Single fails the test when no visible action, or more than one, has this id; the cast
        ' fails for an action that is not a SimpleAction.
        Dim action As ActionBase = window.VisibleActions().Single(Function(a) a.Id = id)
        Assert.True(action.Enabled, id)
        Return CType(action, SimpleAction)
    End Function

    ''' <summary>
    ''' A fresh object space loads the object again, so callers see what the database holds,
    ''' including changes made by procedures and by other spaces.
    ''' </summary>
    Private Function Reloaded(Of T)(ByVal obj As T) As T
        Return NewSpace().GetObject(obj)
    End Function

    <Fact>
    Public Sub GetAllItemsTakesTheRoomsItemsWithTheirBalancesAndTheApprovalsNumberTheVoucher()
        Dim room As StoreRoom = NewRoom("Inventory room")
        Dim ruler As ItemH = NewItem("Ruler", 2, room, 6)
        ' An item in another room, with 9 on hand, must not reach this room's voucher.
        NewItem("Ink", 3, NewRoom("Other room"), 9)
        Dim voucher As InventoryVoucherH = os.CreateObject(Of InventoryVoucherH)()
        voucher.StoreRoom = room
        os.CommitChanges()
        ' A voucher that is saved but not yet approved carries a negative number.
        Assert.True(voucher.SerialNo < 0)
        ' as Get All Items calls it once the user agreed to save (CreateInventoryVoucherItems.vb)
        os.Session.ExecuteSproc("CreateInventoryVoucherItems", New OperandValue(voucher.Oid), New OperandValue(room.Oid))
        ' Only the ruler is kept in this room, so exactly one line is expected, numbered 1 and
        ' carrying the ruler's opening quantity of 6.
        Dim line As InventoryVoucherD = Reloaded(voucher).InventoryVoucherDs.Single()
        Assert.Equal(ruler.Oid, line.ItemD.ItemH.Oid)
        Assert.Equal({1.0, 6.0}, {CDbl(line.SerialNo), line.CurrentQuantity})
        ' This is the highest inventory voucher number before approval; earlier tests' vouchers
        ' share this database, so the expected final number follows it. Math.Max makes the first
        ' positive number 1 when only negative drafts exist: posted = -3 gives 1, posted = 7 gives
        ' 8.
        Dim posted As Long = CLng(os.Evaluate(GetType(InventoryVoucherH), CriteriaOperator.Parse("Max(SerialNo)"), Nothing))
        Dim window As WinWindow = Show(voucher)
        Try
            ' The first run moves the voucher to Audited; the second run, in the same window,
            ' moves it to Transfered.
            Offered(window, "InventoryVoucherAction").DoExecute()
            Assert.Equal("Audited", Reloaded(voucher).InventoryVoucherStatus.StatusForigenName)
            Offered(window, "InventoryVoucherAction").DoExecute()
        Finally
            window.Form.Close()
        End Try
        Dim final As InventoryVoucherH = Reloaded(voucher)
        Assert.Equal("Transfered", final.InventoryVoucherStatus.StatusForigenName)
        Assert.Equal(Math.Max(posted, 0) + 1, final.SerialNo)
        ' voucher was loaded in os before approval and never refreshed, so it still holds the
        ' draft number, which the final voucher keeps as its previous number.
        Assert.Equal(voucher.SerialNo, final.PreviousSerialNo)
    End Sub

    <Fact>
    Public Sub ASuppliesOrderOfTwoRoomsIsDividedAndItsApprovalsSkipTheTechnician()
        Dim first As StoreRoom = NewRoom("First room")
        Dim second As StoreRoom = NewRoom("Second room")
        Dim order As EquipmentsRequestH = os.CreateObject(Of EquipmentsRequestH)()
        ' the requester's responsible approves it next: the clerk himself
        order.Responsible = os.GetObjectByKey(Of FundAccountingSys.Module.tblEmployee)(SecuritySystem.CurrentUserId)
        ' There is one line for an item in each room, so the order spans two rooms.
        For Each item As ItemH In {NewItem("Stapler", 7, first, 4), NewItem("Toner", 40, second, 2)}
            Dim line As EquipmentsRequestD = os.CreateObject(Of EquipmentsRequestD)()
            line.EquipmentsRequestH = order : line.Item = item : line.EmpQuantity = 1
        Next
        os.CommitChanges()
        ' as the Supplies Order Action calls it when the user agrees to divide the order
        os.Session.ExecuteSproc("DivideSuppliesOrder", New OperandValue(order.Oid))
        Dim kept As EquipmentsRequestH = Reloaded(order)
        ' After dividing, the original order keeps only the first room's line.
        Assert.Equal(first.Oid, kept.EquipmentsRequestDs.Single().StoreRoom.Oid)
        Dim split As EquipmentsRequestH = NewSpace().FindObject(Of EquipmentsRequestH)(CriteriaOperator.Parse("StoreRoom = ?", second.Oid))
        ' The new order for the second room takes the next number after the original's and starts
        ' at the same status step; CLng puts both pairs of numbers into one Long array.
        Assert.Equal({order.SerialNo + 1, CLng(order.EquipmentsRequestStatus.SerialNo)}, {split.SerialNo, CLng(split.EquipmentsRequestStatus.SerialNo)})
        Assert.Equal("Toner", split.EquipmentsRequestDs.Single().Item.NativeName)

        Dim window As WinWindow = Show(order)
        Try
            Offered(window, "SuppliesOrderAction").DoExecute()
            Dim request As EquipmentsRequestH = CType(window.View.CurrentObject, EquipmentsRequestH)
            Assert.Equal(2, request.EquipmentsRequestStatus.SerialNo)
            ' The responsible's acceptance is set on the window's own line, so the second run of
            ' the action acts on it.
            request.EquipmentsRequestDs.Single().ResponsibleDecision = EquipmentsRequestD.DecisionType.Accepted
            Offered(window, "SuppliesOrderAction").DoExecute()
        Finally
            window.Form.Close()
        End Try
        ' The status goes from step 2 to step 4, passing over step 3.
        Assert.Equal(4, Reloaded(order).EquipmentsRequestStatus.SerialNo)
    End Sub

    <Fact>
    Public Sub APurchaseVoucherIsStoppedAndAnotherRejected()
        Dim stopped As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
        Dim rejected As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
        os.CommitChanges()
        Dim window As WinWindow = Show(stopped)
        Try
            Offered(window, "StopVoucherAction").DoExecute()
        Finally
            window.Form.Close()
        End Try
        window = Show(rejected)
        Try
            Offered(window, "RejectVoucherAction").DoExecute()
            ' Once the voucher is rejected, its window no longer offers rejection.
            Assert.DoesNotContain("RejectVoucherAction", window.VisibleActions().Select(Function(a) a.Id))
        Finally
            window.Form.Close()
        End Try
        ' Each action sets only its own flag.
        Assert.Equal({True, False}, {Reloaded(stopped).Stopped, Reloaded(stopped).Rejected})
        Assert.Equal({False, True}, {Reloaded(rejected).Stopped, Reloaded(rejected).Rejected})
    End Sub

    <Fact>
    Public Sub ASuppliesOrderIsRejected()
        Dim order As EquipmentsRequestH = os.CreateObject(Of EquipmentsRequestH)()
        os.CommitChanges()
        Dim window As WinWindow = Show(order)
        Try
            Offered(window, "RejectVoucherAction").DoExecute()
            Assert.DoesNotContain("RejectVoucherAction", window.VisibleActions().Select(Function(a) a.Id))
        Finally
            window.Form.Close()
        End Try
        Assert.True(Reloaded(order).Rejected)
    End Sub

    <Fact>
    Public Sub AnotherUsersSuppliesOrderWithoutAResponsibleOpens()
        Dim order As EquipmentsRequestH = os.CreateObject(Of EquipmentsRequestH)()
        ' The order belongs to Admin rather than the clerk and names no responsible; the test
        ' passes when the window opens and offers rejection, enabled, without running it.
        order.CRUser = os.FindObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(CriteriaOperator.Parse("UserName = 'Admin'"))
        order.Responsible = Nothing
        os.CommitChanges()
        Dim window As WinWindow = Show(order)
        Try
            Offered(window, "RejectVoucherAction")
        Finally
            window.Form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub GatheringMergesTheVouchersTheUserMarkedIntoANewOne()
        Dim room As StoreRoom = NewRoom("Gathering room")
        Dim pen As ItemH = NewItem("Gel pen", 1, room, 0)
        Dim marked As New List(Of PurchaseVoucherH)
        For Each quantity As Double In {3, 5}
            Dim voucher As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
            ' Gather marks each voucher for gathering; both vouchers are in one room, for one
            ' item, at a price of 2.
            voucher.StoreRoom = room : voucher.Gather = True
            Dim line As PurchaseVoucherD = os.CreateObject(Of PurchaseVoucherD)()
            line.PurchaseVoucherH = voucher : line.Item = pen : line.Quantity = quantity : line.UnitPrice = 2
            marked.Add(voucher)
        Next
        os.CommitChanges()
        Dim list As ListView = fixture.ShowList(GetType(PurchaseVoucherH))
        ' The action is taken straight from the list's controller, without Offered's check that it
        ' is visible and enabled.
        CType(list.Frame.GetController(Of Multi_Tasking_Controller)().Actions("GatherPurchaseOrdersAction"), SimpleAction).DoExecute()
        Dim gathered As PurchaseVoucherH = Reloaded(marked(0)).GatheringPurchaseVoucherH
        Assert.True(gathered.IsGathers)
        Assert.Equal(gathered.Oid, Reloaded(marked(1)).GatheringPurchaseVoucherH.Oid)
        ' 3 + 5 = 8 units, and at the unit price of 2 the total is 16.
        Assert.Equal(8.0, gathered.PurchaseVoucherDs.Sum(Function(d) d.Quantity))
        Assert.Equal(16.0, gathered.TotalAmount)
        Assert.True(Reloaded(marked(1)).Gathered)
    End Sub

    <Fact>
    Public Sub TheVouchersTotalsAskForQuotationsOrBidsAndAConfirmedQuotationGivesTheSupplier()
        Dim setting As PurchasePriceSetting = os.CreateObject(Of PurchasePriceSetting)()
        setting.LowerPrice = 100 : setting.MiddlePrice1 = 100 : setting.MiddlePrice2 = 1000 : setting.HigherPrice = 1000
        setting.QuotationRequestNo1 = 2 : setting.QuotationRequsetNo2 = 1
        Dim supplier As FundAccountingSys.Module.tblSupplier = os.CreateObject(Of FundAccountingSys.Module.tblSupplier)()
        Dim pen As ItemH = NewItem("Marker", 1, NewRoom("Purchasing room"), 0)
        Dim quotations As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
        Dim bids As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
        ' The two vouchers differ only in quantity, so their totals are 20 × 10 = 200 and 150 × 10
        ' = 1500.
        For Each pair In {New With {.Voucher = quotations, .Quantity = 20}, New With {.Voucher = bids, .Quantity = 150}}
            pair.Voucher.ObserverEmployee = os.GetObjectByKey(Of HR.HrEmployee)(SecuritySystem.CurrentUserId)
            Dim line As PurchaseVoucherD = os.CreateObject(Of PurchaseVoucherD)()
            line.PurchaseVoucherH = pair.Voucher : line.Item = pen : line.Quantity = pair.Quantity : line.UnitPrice = 10
        Next
        ' Two quotation requests and one bid request are asked for, matching the minimums asserted
        ' next.
        quotations.QuatationRequestNumber = 2 : bids.BidsRequestNumber = 1
        os.CommitChanges()
        ' 200 falls in the quotations' band (at least 2), 1500 above it in the bids' (at least 1)
        Assert.Equal({1, 2, 2, 1}, {Reloaded(quotations).PurchaseVoucherType, Reloaded(bids).PurchaseVoucherType, Reloaded(quotations).MinQuotation, Reloaded(bids).MinQuotation})
        For Each pair In {New With {.Voucher = quotations, .Id = "GenerateQuatationRequests"}, New With {.Voucher = bids, .Id = "GenrateBidsRequests"}}
            Dim window As WinWindow = Show(pair.Voucher)
            Try
                Offered(window, pair.Id).DoExecute()
            Finally
                window.Form.Close()
            End Try
        Next
        ' The bid request copies the voucher's 150 units of the marker.
        Assert.Equal(150.0, Reloaded(bids).BidRequestHs.Single().BidRequestDs.Single(Function(d) d.Item.Oid = pen.Oid).Quantity)
        ' With no quotation confirmed yet, the voucher cannot be transmitted.
        Assert.False(Reloaded(quotations).CanTransmit)
        ' the observer enters the first request's supplier and price and confirms its line
        Dim space As XPObjectSpace = NewSpace()
        ' The request with the lowest number is taken, so the same one is picked on every run.
        Dim request As QuotationRequestH = space.GetObject(Reloaded(quotations).QuotationRequestHs.OrderBy(Function(q) q.SerialNo).First())
        ' SetModified marks the request as changed in space, so CommitChanges saves it with its
        ' supplier.
        request.Supplier = space.GetObject(supplier) : space.SetModified(request)
        request.QuotationRequestDs.Single().SupplierPrice = 9
        request.QuotationRequestDs.Single().Confirmed = True
        ' 20 units at the supplier's price of 9 is 180, converted by the request's currency rate.
        Assert.Equal(180.0 * request.Currency.StoreCurrencyRate, request.TotalPrice)
        space.CommitChanges()
        Dim decided As PurchaseVoucherH = Reloaded(quotations)
        ' Both requests remain, and only one of them has a confirmed line.
        Assert.Equal({2, 1}, {decided.QuotationRequestHs.Count, decided.QuotationRequestHs.Where(Function(q) q.QuotationRequestDs.Any(Function(d) d.Confirmed)).Count()})
        ' Confirming gives the voucher's line the quotation's supplier, after which the voucher
        ' can be transmitted.
        Assert.Equal(supplier.Oid, decided.PurchaseVoucherDs.Single().Supplier.Oid)
        Assert.True(decided.CanTransmit)
    End Sub

    <Fact>
    Public Sub AnItemsPriceChangeIsArchivedAndItsStockValueChangePostedToTheLedger()
        Dim stock As FundAccountingSys.Module.tblAccount = os.CreateObject(Of FundAccountingSys.Module.tblAccount)()
        Dim balance As FundAccountingSys.Module.tblAccount = os.CreateObject(Of FundAccountingSys.Module.tblAccount)()
        Dim fund As FundAccountingSys.Module.tblFund = os.CreateObject(Of FundAccountingSys.Module.tblFund)()
        ' The fund's credit and debit accounts are both the balance account, so the two ledger
        ' lines fall on the balance account and the stock account.
        fund.FundCAccount = balance : fund.FundDAccount = balance
        os.CommitChanges()
        Dim item As ItemH = NewItem("Paper ream", 10, NewRoom("Paper room"), 24)
        ' The item's own account is the one the revaluation is debited to.
        item.Account = stock : item.Fund = fund
        os.CommitChanges()
        ' as the Item Price Change dialog's OK calls them (ItemController.vb OkButtonClicked)
        Dim result As DevExpress.Xpo.DB.SelectedData = os.Session.ExecuteSproc("StoreItemHChangePrice", New OperandValue(10.0), New OperandValue(12.5), New OperandValue(item.Oid), New OperandValue(SecuritySystem.CurrentUserId))
        ' The procedure returns the new inventory voucher's key as the first value of the first
        ' row of its first result set.
        Dim voucherOid As Guid = Guid.Parse(result.ResultSet(0).Rows(0).Values(0).ToString)
        ' Posting is a separate procedure call, made on that voucher.
        os.Session.ExecuteSproc("ManualtPostInventoryVoucher_PriceChange", New OperandValue(voucherOid))
        Dim space As XPObjectSpace = NewSpace()
        Dim voucher As InventoryVoucherH = space.GetObjectByKey(Of InventoryVoucherH)(voucherOid)
        ' After posting, the voucher carries a positive number and a status marked MakePositive.
        Assert.True(voucher.SerialNo > 0 AndAlso voucher.InventoryVoucherStatus.MakePositive)
        Dim archived As ItemHPriceArchive = space.FindObject(Of ItemHPriceArchive)(CriteriaOperator.Parse("VoucherOid = ?", voucherOid))
        Assert.Equal({10.0, 12.5, CDbl(voucher.SerialNo)}, {archived.OldValue, archived.NewValue, CDbl(archived.VoucherNo)})
        ' The journal voucher refers to the inventory voucher by its number as text.
        Dim journal As FundAccountingSys.Module.tblJournalVoucherH = space.FindObject(Of FundAccountingSys.Module.tblJournalVoucherH)(CriteriaOperator.Parse("InventoryVoucherNo = ?", voucher.SerialNo.ToString))
        Assert.True(journal.SerialNo > 0)
        ' 24 on hand revalued by 2.5: the stock's account debited, the fund's credit account credited
        Dim ledger As IList(Of FundAccountingSys.Module.tblDataBaseDetail) = space.GetObjects(Of FundAccountingSys.Module.tblDataBaseDetail)(CriteriaOperator.Parse("SerialNo = ? AND VoucherName = 'Journal Voucher'", journal.SerialNo)).OrderBy(Function(l) l.TransactionType).ToList()
        Assert.Equal({"C"c, "D"c}, ledger.Select(Function(l) l.TransactionType))
        Assert.Equal({balance.Oid, stock.Oid}, ledger.Select(Function(l) l.AccountID.Oid))
        ' 24 × (12.5 − 10) = 60 on each side.
        Assert.All(ledger, Sub(l) Assert.Equal(60.0, l.Amount))
    End Sub

    <Fact>
    Public Sub AnEntryVoucherIsADraftUntilItsApprovalAndAStoppedOneKeepsNoQuantity()
        Dim item As ItemH = NewItem("Folder", 1, NewRoom("Entry room"), 0)
        Dim entries As New List(Of EntryVoucherH)
        For Each quantity As Double In {4, 6}
            Dim entry As EntryVoucherH = os.CreateObject(Of EntryVoucherH)()
            Dim line As EntryVoucherD = os.CreateObject(Of EntryVoucherD)()
            line.EntryVoucherH = entry : line.Item = item : line.Quantity = quantity
            entries.Add(entry)
        Next
        os.CommitChanges()
        ' Saved but not yet approved, both vouchers have negative draft numbers.
        Assert.All(entries, Sub(e) Assert.True(e.SerialNo < 0))
        ' This is the highest entry voucher number in the shared database before approval; the
        ' confirmed voucher expects the next one, or 1 when only drafts exist.
        Dim posted As Long = CLng(os.Evaluate(GetType(EntryVoucherH), CriteriaOperator.Parse("Max(SerialNo)"), Nothing))
        Dim window As WinWindow = Show(entries(0))
        Try
            Offered(window, "EntryVoucherAction").DoExecute()
        Finally
            window.Form.Close()
        End Try
        window = Show(entries(1))
        Try
            ' Stopping runs straight from the controller's action, without Offered's visibility
            ' and enabled check.
            CType(window.GetController(Of Multi_Tasking_Controller)().Actions("StopEntryVoucherAction"), SimpleAction).DoExecute()
        Finally
            window.Form.Close()
        End Try
        Dim confirmed As EntryVoucherH = Reloaded(entries(0))
        Assert.Equal({"Confirmed", CStr(Math.Max(posted, 0) + 1)}, {confirmed.EntryVoucherStatus.StatusForigenName, CStr(confirmed.SerialNo)})
        Dim stopped As EntryVoucherH = Reloaded(entries(1))
        Assert.True(stopped.EntryVoucherStatus.Stopped)
        ' Stopping the voucher clears its line's 6 units to 0.
        Assert.Equal(0.0, stopped.EntryVoucherDs.Single().Quantity)
    End Sub
    <Fact>
    Public Sub APurchaseVoucherDecidedByTheBudgetIsTransmittedAndItsObserverCannotTakeItFurther()
        Dim voucher As PurchaseVoucherH = os.CreateObject(Of PurchaseVoucherH)()
        voucher.ObserverEmployee = os.GetObjectByKey(Of HR.HrEmployee)(SecuritySystem.CurrentUserId)
        Dim line As PurchaseVoucherD = os.CreateObject(Of PurchaseVoucherD)()
        line.PurchaseVoucherH = voucher : line.Quantity = 2 : line.UnitPrice = 5
        ' The budget has already accepted the line, so a single run of the action takes the
        ' voucher to transmission.
        line.BudgetDecistion = PurchaseVoucherD.BudgetDecistionTypes.Accepted
        os.CommitChanges()
        Dim window As WinWindow = Show(voucher)
        Try
            Offered(window, "PurchaseVoucherAction").DoExecute()
            ' the observer (the clerk) gathers the offers; another user takes it to purchased
            Assert.DoesNotContain("PurchaseVoucherAction", window.VisibleActions().Select(Function(a) a.Id))
        Finally
            window.Form.Close()
        End Try
        Assert.True(Reloaded(voucher).PurchaseVoucherStatus.TransmitToPurchases)
    End Sub

    <Fact>
    Public Sub TheOtherDocumentsApprovalsGiveThemTheirFinalNumbers()
        Dim invoice As PurchaseInvoiceH = os.CreateObject(Of PurchaseInvoiceH)()
        invoice.SupplierInvoiceNo = "INV-7" : invoice.SupplierInvoiceDate = Date.Today
        Dim order As ProcurementOrderH = os.CreateObject(Of ProcurementOrderH)()
        Dim direct As DirectEntryVoucherH = os.CreateObject(Of DirectEntryVoucherH)()
        Dim returned As ReturnItemsVoucherH = os.CreateObject(Of ReturnItemsVoucherH)()
        os.CommitChanges()
        ' Only direct entry vouchers get an exact number check, so only their highest number is
        ' read.
        Dim posted As Long = CLng(os.Evaluate(GetType(DirectEntryVoucherH), CriteriaOperator.Parse("Max(SerialNo)"), Nothing))
        ' CObj gives every Doc property the type Object, so the four anonymous objects share one
        ' type and fit one array. Steps is how many times each document's action runs: two for the
        ' direct entry voucher, one for the others.
        For Each pair In {New With {.Doc = CObj(invoice), .Id = "PurchaseInvoiceAction", .Steps = 1}, New With {.Doc = CObj(order), .Id = "ProcurementOrderAction", .Steps = 1},
                          New With {.Doc = CObj(direct), .Id = "DirectEntryVoucherAction", .Steps = 2}, New With {.Doc = CObj(returned), .Id = "ReturnItemAction", .Steps = 1}}
            Dim window As WinWindow = Show(pair.Doc)
            Try
                For i As Integer = 1 To pair.Steps
                    Offered(window, pair.Id).DoExecute()
                Next
            Finally
                window.Form.Close()
            End Try
        Next
        Assert.Equal({True, True}, {Reloaded(invoice).PurchaseInvoiceStatus.MakePositive, Reloaded(order).ProcurementOrderStatus.MakePositive})
        Dim final As DirectEntryVoucherH = Reloaded(direct)
        ' The direct entry voucher ends Confirmed with the next number after posted. It keeps its
        ' draft number, still held by direct in os, as its previous number.
        Assert.Equal({"Confirmed", CStr(Math.Max(posted, 0) + 1), CStr(direct.SerialNo)}, {final.DirectEntryVoucherStatus.StatusForigenName, CStr(final.SerialNo), CStr(final.PreviousSerialNo)})
        Assert.True(Reloaded(returned).SerialNo > 0 AndAlso Reloaded(returned).ReturnItemsVoucherStatus.MakePositive)
    End Sub

    <Fact>
    Public Sub ARequestLinesQuantityEmptiedAtTheRequestStageEmptiesItsApprovedQuantity()
        Dim line As EquipmentsRequestD = os.CreateObject(Of EquipmentsRequestD)()
        ' Nothing is saved; the line reacts to the quantity changes in memory.
        line.EquipmentsRequestH = os.CreateObject(Of EquipmentsRequestH)()
        line.EmpQuantity = 3
        line.EmpQuantity = Nothing
        ' Clearing the quantity leaves no approved quantity and an original approved quantity of
        ' 0.
        Assert.Equal({False, True}, {line.ResponsibleQuantity.HasValue, line.OriginalResponsibleQuantity = 0})
    End Sub

    <Fact>
    Public Sub TheItemPriceDialogsOkWithTheNewPriceUntouchedKeepsTheItemsPrice()
        Dim item As ItemH = NewItem("Stamp", 4, NewRoom("Stamp room"), 5)
        Dim window As WinWindow = Show(item)
        Try
            ' the user presses OK on the price dialog as it opens
            Dim dialog As System.Windows.Forms.Form = Nothing
            ' A WinForms timer is used because its ticks run on the UI thread's message loop,
            ' which the modal dialog keeps pumping while DoExecute waits on it.
            Using ok As New System.Windows.Forms.Timer() With {.Interval = 100}
                AddHandler ok.Tick, Sub()
                                        ' The dialog is found by being modal and visible and by
                                        ' carrying the given caption; until it appears, each tick
                                        ' returns and the timer tries again.
                                        dialog = System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.Text = "إجراء تعديل سعر")
                                        If dialog Is Nothing Then Return
                                        ' The timer stops before the click, so a later tick cannot
                                        ' press OK on a second dialog.
                                        ok.Stop()
                                        dialog.Controls.OfType(Of System.Windows.Forms.Button)().First(Function(b) b.Text = "موافق").PerformClick()
                                    End Sub
                ok.Start()
                ' a quit message left by an earlier application ends the dialog unanswered: opened again
                For tries As Integer = 1 To 100
                    TestDatabase.ClosingMessageBoxes(Sub() Offered(window, "ItemPriceChange").DoExecute())
                    ' Once a dialog has been found, the retries end; otherwise up to 100 runs are
                    ' made.
                    If dialog IsNot Nothing Then Exit For
                Next
            End Using
        Finally
            window.Form.Close()
        End Try
        ' Pressing OK without touching the new price leaves the item at its price of 4.
        Assert.Equal(4.0, Reloaded(item).UnitPrice)
    End Sub

    ''' <summary>The captions of the message boxes shown after OK on the Item Price Change dialog given a new price.</summary>
    Private Function ChangePrice(ByVal item As ItemH, ByVal price As Decimal) As List(Of String)
        Dim captions As New List(Of String)
        Dim window As WinWindow = Show(item)
        Try
            Dim dialog As System.Windows.Forms.Form = Nothing
            ' Two timers run together: one fills in and confirms the dialog, and the other catches
            ' the message boxes that follow.
            Using ok As New System.Windows.Forms.Timer() With {.Interval = 100}, boxes As New System.Windows.Forms.Timer() With {.Interval = 100}
                AddHandler ok.Tick, Sub()
                                        dialog = System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.Text = "إجراء تعديل سعر")
                                        If dialog Is Nothing Then Return
                                        ok.Stop()
                                        ' The last spin editor on the dialog takes the new price.
                                        dialog.Controls.OfType(Of DevExpress.XtraEditors.SpinEdit)().Last().Value = price
                                        dialog.Controls.OfType(Of System.Windows.Forms.Button)().First(Function(b) b.Text = "موافق").PerformClick()
                                    End Sub
                AddHandler boxes.Tick, Sub()
                                           ' Message box forms are recognised by a type declared
                                           ' inside MessageBox. ToArray copies the list first,
                                           ' since closing a form changes OpenForms while it is
                                           ' being walked.
                                           For Each box As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f.Visible AndAlso f.GetType().DeclaringType Is GetType(System.Windows.Forms.MessageBox)).ToArray()
                                               ' Each caption is recorded, in the order the boxes
                                               ' are found, before its box is closed.
                                               captions.Add(box.Text) : box.Close()
                                           Next
                                       End Sub
                ok.Start() : boxes.Start()
                ' The action runs again until the dialog has been seen, up to 100 times.
                For tries As Integer = 1 To 100
                    Offered(window, "ItemPriceChange").DoExecute()
                    If dialog IsNot Nothing Then Exit For
                Next
            End Using
        Finally
            window.Form.Close()
        End Try
        Return captions
    End Function

    <Fact>
    Public Sub AnItemsPriceChangeNumberedAbove32767IsReportedDone()
        ' The counter found by SerialNo 10 is set to start at 40000, above 32767, the largest
        ' 16-bit signed integer.
        Dim counter As FundAccountingSys.Module.tblCounter = os.FindObject(Of FundAccountingSys.Module.tblCounter)(CriteriaOperator.Parse("SerialNo = 10"))
        Dim initial As Long = counter.InitialCounter
        counter.InitialCounter = 40000 : os.CommitChanges()
        Dim item As ItemH = NewItem("Glue", 4, NewRoom("Glue room"), 5)
        Try
            ' Exactly one message box is expected, carrying the given caption.
            Assert.Equal({"نجاح العملية"}, ChangePrice(item, 6))
        Finally
            ' The counter's start value is put back in Finally, since the database is shared by
            ' the other tests.
            counter.InitialCounter = initial : os.CommitChanges()
        End Try
        ' The price has moved from 4 to 6.
        Assert.Equal(6.0, Reloaded(item).UnitPrice)
    End Sub

    <Fact>
    Public Sub AStoreRoomPickedOnANewItemsRowSavesNothingUntilTheItemIsSaved()
        Dim room As StoreRoom = NewRoom("Tape room")
        Dim item As ItemH = os.CreateObject(Of ItemH)()
        item.NativeName = "Tape"
        Dim row As ItemD = os.CreateObject(Of ItemD)()
        ' Setting the row's room must not trigger a save; the item exists only in os, uncommitted.
        row.ItemH = item : row.StoreRoom = room
        ' A fresh space reads the database, where no item named Tape exists yet.
        Assert.Null(NewSpace().FindObject(Of ItemH)(CriteriaOperator.Parse("NativeName = 'Tape'")))
    End Sub

    <Fact>
    Public Sub APurchaseInvoiceLinesUnitPriceChangedAloneIsSavedAndTotalled()
        Dim invoice As PurchaseInvoiceH = os.CreateObject(Of PurchaseInvoiceH)()
        Dim line As PurchaseInvoiceD = os.CreateObject(Of PurchaseInvoiceD)()
        ' The line is saved as 4 × 12 = 48.
        line.PurchaseInvoiceH = invoice : line.Quantity = 4 : line.UnitPrice = 12
        os.CommitChanges()
        ' the invoice opened again and only the line's price corrected
        Dim space As XPObjectSpace = NewSpace()
        space.GetObject(line).UnitPrice = 15
        space.CommitChanges()
        Dim saved As PurchaseInvoiceD = Reloaded(line)
        ' Only the unit price changed, yet 4 × 15 = 60 is saved on the line and on the invoice,
        ' whose only line it is.
        Assert.Equal({15.0, 60.0, 60.0}, {saved.UnitPrice, saved.TotalPrice, saved.PurchaseInvoiceH.TotalPrice})
    End Sub

    <Fact>
    Public Sub AQuotationLinesQuantityCorrectedAfterItsPriceIsPricedAgain()
        Dim currency As FundAccountingSys.Module.tblCurrency = os.CreateObject(Of FundAccountingSys.Module.tblCurrency)()
        currency.StoreCurrencyRate = 2
        Dim request As QuotationRequestH = os.CreateObject(Of QuotationRequestH)()
        request.Currency = currency
        Dim line As QuotationRequestD = os.CreateObject(Of QuotationRequestD)()
        ' The line is priced first as 10 × 5 = 50.
        line.QuotationRequestH = request : line.Quantity = 10 : line.SupplierPrice = 5
        line.Quantity = 4
        ' The corrected 4 × 5 = 20, at the currency rate of 2, gives a local price of 40.
        Assert.Equal({20.0, 40.0}, {line.TotalPrice, line.LocalPrice})
    End Sub

    <Fact>
    Public Sub APurchaseInvoicesDiscountOverLinesWithoutPricesLeavesThemAtZero()
        Dim invoice As PurchaseInvoiceH = os.CreateObject(Of PurchaseInvoiceH)()
        Dim line As PurchaseInvoiceD = os.CreateObject(Of PurchaseInvoiceD)()
        line.PurchaseInvoiceH = invoice : line.Quantity = 2
        invoice.DiscountAmount = 10
        ' With no unit price the line totals 0, and the invoice's discount of 10 does not take it
        ' below 0.
        Assert.Equal(0.0, line.TotalAfterDiscount)
    End Sub

    <Fact>
    Public Sub APurchaseInvoiceLineGivenADiscountBeforeItsQuantityTakesIt()
        Dim line As PurchaseInvoiceD = os.CreateObject(Of PurchaseInvoiceD)()
        line.PurchaseInvoiceH = os.CreateObject(Of PurchaseInvoiceH)()
        line.DiscountRatio = 10
        ' The ratio is kept even though the line has no quantity or price yet; with no price, its
        ' discounted unit price is 0.
        Assert.Equal({10.0, 0.0}, {line.DiscountRatio, line.UnitPriceAfterDiscount})
    End Sub

    <Fact>
    Public Sub AReturnVoucherWhoseShipmentIsChangedBeforeSavingKeepsOnlyTheLastShipmentsLines()
        Dim shipments As New List(Of ShippedVoucherH)
        For Each quantity As Double In {2, 3}
            Dim shipment As ShippedVoucherH = os.CreateObject(Of ShippedVoucherH)()
            Dim line As ShippedVoucherD = os.CreateObject(Of ShippedVoucherD)()
            line.ShippedVoucherH = shipment : line.Quantity = quantity
            shipments.Add(shipment)
        Next
        os.CommitChanges()
        Dim returned As ReturnItemsVoucherH = os.CreateObject(Of ReturnItemsVoucherH)()
        returned.ShippedVoucherH = shipments(0)
        ' The shipment is replaced before anything is saved.
        returned.ShippedVoucherH = shipments(1)
        os.CommitChanges()
        ' Only the second shipment's line, with a quantity of 3, remains.
        Assert.Equal(3.0, Reloaded(returned).ReturnItemsVoucherDs.Single().Quantity)
        ' The count runs over the whole shared database: no return voucher line anywhere may be
        ' left without its voucher.
        Assert.Equal(0, CInt(os.Evaluate(GetType(ReturnItemsVoucherD), CriteriaOperator.Parse("Count()"), CriteriaOperator.Parse("ReturnItemsVoucherH Is Null"))))
    End Sub
End Class
