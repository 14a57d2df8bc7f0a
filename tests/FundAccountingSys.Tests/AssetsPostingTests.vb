' xUnit tests that post each kind of asset voucher and check what lands in the database.
' AssetBooks builds one committed database per test, with the schema, the Assets updater, the
' journal posting SQL, and the accounts, fund, settings and car. Its helpers open a voucher in a
' frame and press its actions, or post it by setting its MakePositive status and committing.
' Postings are checked as "account debit credit" strings read from a fresh session. All helpers
' share the one object space Os, and Capitalize numbers its source journals from its own counter.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports Assets
Imports Xunit

''' <summary>
''' A catalog of the stand-in as the program prepares it for the asset vouchers: the Assets module's
''' updater run from a copy of the program's scripts (it deletes the scripts it ran), the accounts,
''' fund and settings the postings use, and a car.
''' </summary>
Public Class AssetBooks
    ''' <summary>
    ''' Each test builds a new AssetBooks, and with it a new TestDatabase.
    ''' </summary>
    Public ReadOnly Db As New TestDatabase(onServer:=True)
    Public ReadOnly Os As XPObjectSpace
    Public ReadOnly FixedAssets, Accumulated, Expense, Clearing, Profit, Loss, Exclusion As tblAccount
    Public ReadOnly Fund As tblFund
    Public ReadOnly Car As assetsAsset
    ''' <summary>
    ''' Counts Capitalize calls, so source journal serials run 1001, 1002 and so on; one test looks
    ''' for 1001.
    ''' </summary>
    Private sourceLines As Integer

    Public Sub New()
        ' The tables of the Assets, HR and Store assemblies must exist before the updater scripts
        ' run and before any object below is saved.
        Db.NewSession().UpdateSchema(GetType(assetsAsset).Assembly, GetType(HR.HrEmployee).Assembly, GetType(Store.StoreModule).Assembly)
        ' The scripts of this checkout (a program started from the tests' folder has run and deleted
        ' the copies there).
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The scripts are copied into a fresh temporary scripts\Assets folder, and that folder's
        ' parent becomes the current directory, so relative script paths resolve to the copies.
        Dim scripts As String = IO.Directory.CreateDirectory(IO.Path.Combine(folder, "scripts", "Assets")).FullName
        ' The four parent steps climb from the test binaries' folder to the checkout, where the
        ' Assets module keeps its scripts.
        For Each script As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "Assets", "src", "scripts", "Assets"))
            IO.File.Copy(script, IO.Path.Combine(scripts, IO.Path.GetFileName(script)))
        Next
        Dim current As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            ' Each updater the Assets module returns runs its after-schema step against a new
            ' object space, with a version of 1.0.
            For Each updater As ModuleUpdater In New AssetsModule().GetModuleUpdaters(Db.NewObjectSpace(), New Version(1, 0))
                updater.UpdateDatabaseAfterUpdateSchema()
            Next
        Finally
            Environment.CurrentDirectory = current
            IO.Directory.Delete(folder, True)
        End Try
        ' the core's posting of journal vouchers, which its module's updater installs
        Db.NewSession().ExecuteNonQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "scripts", "FundAccountingSys", "PostGLDocs.sql")))

        Os = Db.NewObjectSpace()
        ' Sale lines find this currency through isDefault = True.
        Os.CreateObject(Of tblCurrency)().isDefault = True
        Os.CreateObject(Of tblConfJournalVoucherStatus)().SerialNo = 1
        ' Status 1 starts a journal voucher, and status 2, marked MakePositive, is the posted
        ' state.
        Dim posted As tblConfJournalVoucherStatus = Os.CreateObject(Of tblConfJournalVoucherStatus)()
        posted.SerialNo = 2
        posted.MakePositive = True
        FixedAssets = Account("Fixed assets")
        Accumulated = Account("Accumulated depreciation")
        Expense = Account("Depreciation expense")
        Clearing = Account("Assets clearing")
        Profit = Account("Profit on sale")
        Loss = Account("Loss on sale")
        Exclusion = Account("Excluded assets")
        Fund = Os.CreateObject(Of tblFund)()
        ' Each posting test expects these accounts by name in its journal lines: clearing for
        ' capitalization, profit or loss for sales, exclusion for write-offs.
        Dim settings As assetsSettings = Os.CreateObject(Of assetsSettings)()
        settings.AssetsMediatorFixedAssetsAccount = Clearing
        settings.AssetsProfitSalesFixedAssetsAccount = Profit
        settings.AssetsLoseSalesFixedAssetsAccount = Loss
        settings.AssetsExclusionFixedAssetsAccount = Exclusion
        Car = Os.CreateObject(Of assetsAsset)()
        Car.NativeName = "Car"
        ' The depreciation test derives its expected amount from this yearly rate of 20.
        Car.DepreciationRate = 20
        Car.AccountFixedAssets = FixedAssets
        Car.AccountAccumulatedDepreciation = Accumulated
        Car.AccountDepreciationExpense = Expense
        Car.AssetsFund = Fund
        ' One commit stores everything above, so the tests and the updater data see the same rows.
        Os.Session.CommitChanges()
    End Sub

    ''' <summary>
    ''' The account is left uncommitted, and the caller's next commit stores it.
    ''' </summary>
    Public Function Account(ByVal name As String) As tblAccount
        Dim a As tblAccount = Os.CreateObject(Of tblAccount)()
        a.NativeName = name
        Return a
    End Function

    ''' <summary>A detail view of the voucher in a frame with the workflow controller, as the program shows it.</summary>
    Public Function Open(ByVal controller As ViewController, ByVal voucher As Object) As DetailView
        ' The application shares the test database's security and connection. The view itself is
        ' built on Os, so actions edit the same objects the test holds.
        Dim app As New WinApplication() With {.Security = Db.Security, .ObjectSpaceProvider = New XPObjectSpaceProvider(Db.ConnectionString)}
        ' The controller is registered with the frame, and SetView activates it on the view, which
        ' makes its actions reachable by id.
        Dim frame As New Frame(app, TemplateContext.View, controller)
        Dim view As DetailView = app.CreateDetailView(Os, voucher)
        frame.SetView(view)
        Return view
    End Function

    Public Sub Press(ByVal controller As ViewController, ByVal actionId As String)
        ' DoExecute runs the action as a click would. CType throws if the id names an action that
        ' is not a SimpleAction.
        CType(controller.Actions(actionId), SimpleAction).DoExecute()
    End Sub

    ''' <summary>
    ''' The posting step of the status action (its last status, MakePositive, and the next serial);
    ''' the action itself then shows the journal voucher's number in a message box.
    ''' </summary>
    Public Sub Post(ByVal voucher As Object, ByVal statusType As Type)
        ' The voucher is typed Object, so its members are late-bound, and any voucher class with
        ' SerialNo, PreviousSerialNo and assetsStatus works here.
        Dim status As Object = Os.FindObject(statusType, CriteriaOperator.Parse("MakePositive = True"))
        voucher.PreviousSerialNo = voucher.SerialNo
        ' Passing Nothing as the criteria evaluates over every voucher of that type, so a highest
        ' SerialNo of 3 gives 4. The next line keeps the number at least 1.
        voucher.SerialNo = 1 + Os.Evaluate(voucher.GetType(), CriteriaOperator.Parse("MAX(SerialNo)"), Nothing)
        If voucher.SerialNo < 1 Then voucher.SerialNo = 1
        voucher.assetsStatus = status
        ' Tests read the journal, movements and status history that exist after this commit.
        Os.CommitChanges()
    End Sub

    ''' <summary>A posted capitalization of the car, taken from a line of a journal voucher on the clearing account.</summary>
    Public Function Capitalize(ByVal quantity As Double, ByVal amount As Double, ByVal day As Date) As assetsCapitalizationVoucherH
        sourceLines += 1
        ' Builds a journal voucher with one line on the clearing account, which the capitalization
        ' line then points to.
        Dim source As tblJournalVoucherH = Os.CreateObject(Of tblJournalVoucherH)()
        Dim sourceLine As tblJournalVoucherD = Os.CreateObject(Of tblJournalVoucherD)()
        sourceLine.tblJournalVoucherH = source
        sourceLine.tblAccount = Clearing
        Os.Session.CommitChanges()
        ' Both serials are set only after the first commit, once the objects are stored. The
        ' header gets 1000 plus the call count and the line gets 1.
        source.SerialNo = 1000 + sourceLines
        sourceLine.SerialNo = 1
        Os.Session.CommitChanges()
        Dim voucher As assetsCapitalizationVoucherH = Os.CreateObject(Of assetsCapitalizationVoucherH)()
        voucher.FinancialDate = day
        Dim line As assetsCapitalizationVoucherD = Os.CreateObject(Of assetsCapitalizationVoucherD)()
        line.assetsCapitalizationVoucherH = voucher
        line.Asset = Car
        ' VoucherType, VoucherNo and DetailsVoucherNo together identify the source journal line
        ' created above, header serial 1000 + n, line serial 1.
        line.VoucherType = "JournalVoucherType"
        line.VoucherNo = source.SerialNo
        line.DetailsVoucherNo = 1
        line.Quantity = quantity
        line.Amount = amount
        ' The default currency is used, so the equivalent equals the amount.
        line.EquivalentAmount = amount
        Os.CommitChanges()
        Post(voucher, GetType(assetsCapitalizationVoucherStatus))
        Return voucher
    End Function

    Public Function JournalLines(ByVal journal As tblJournalVoucherH) As String()
        ' A new session reads the stored lines rather than objects cached in Os.
        Dim lines = Db.NewSession().GetObjectByKey(Of tblJournalVoucherH)(journal.Oid).tblJournalVoucherDs
        ' Lines are ordered by SerialNo and formatted as name, debit, credit, for example "Fixed
        ' assets 1200 0".
        Return lines.OrderBy(Function(l) l.SerialNo).Select(Function(l) String.Format("{0} {1} {2}", l.tblAccount.NativeName, l.LocalDrAmount, l.LocalCrAmount)).ToArray()
    End Function

    Public Function LastMovement() As assetsAssetsTransaction
        ' Takes the movement with the highest SerialNo, and throws if there is none.
        Return New XPCollection(Of assetsAssetsTransaction)(Db.NewSession()).OrderBy(Function(t) t.SerialNo).Last()
    End Function

    Public Function Reloaded(Of T)(ByVal o As T) As T
        ' T must derive from BaseObject, or the cast to reach Oid fails. The object comes from a
        ' new session, so it shows stored values.
        Return Db.NewSession().GetObjectByKey(Of T)(CType(CObj(o), DevExpress.Persistent.BaseImpl.BaseObject).Oid)
    End Function
End Class

Public Class AssetPostingTests
    <Fact>
    Public Sub CapitalizationPostsTheAssetsCostFromTheClearingAccountAndKeepsItsHistory()
        Dim books As New AssetBooks()
        Dim voucher As assetsCapitalizationVoucherH = books.Os.CreateObject(Of assetsCapitalizationVoucherH)()
        books.Os.CommitChanges()
        ' One press of the status action moves a saved capitalization voucher to the status whose
        ' native name is asserted.
        Dim controller As New ctrFixedAssetsDocStatus()
        books.Open(controller, voucher)
        books.Press(controller, "UpdateCapitalizationVoucher")
        Assert.Equal("مدقق", voucher.assetsStatus.StatusNativeName)

        ' Two units costing 1200 in total.
        Dim posted As assetsCapitalizationVoucherH = books.Reloaded(books.Capitalize(2, 1200, #1/10/2026#))
        Assert.Equal({"Fixed assets 1200 0", "Assets clearing 0 1200"}, books.JournalLines(posted.JournalNo))
        Assert.True(posted.JournalNo.Automatic)
        Assert.True(posted.JournalNo.SerialNo > 0)
        ' Exactly two tblDataBaseDetail rows must carry the journal voucher's serial.
        Assert.Equal(2, New XPCollection(Of tblDataBaseDetail)(books.Db.NewSession(), CriteriaOperator.Parse("SerialNo = ?", posted.JournalNo.SerialNo)).Count)
        Dim movement As assetsAssetsTransaction = books.LastMovement()
        ' ExpectedCost is the cost per unit, 1200 / 2 = 600, while the book value keeps the full
        ' 1200.
        Assert.Equal({2.0, 600.0, 1200.0}, {movement.Quantity, movement.ExpectedCost, movement.BalanceOfBookValue})
        ' Status history rows are ordered by their new status's SerialNo, and each shows that
        ' status's native name.
        Assert.Equal({"مدخل", "مرحل"}, posted.assetsCapitalizationVoucherDocStatuses.OrderBy(Function(s) s.NewStatus.SerialNo).Select(Function(s) s.NewStatus.StatusNativeName).ToArray())
        ' The voucher advanced by the action also kept both its status rows.
        Assert.Equal(2, books.Reloaded(voucher).assetsCapitalizationVoucherDocStatuses.Count)
        ' the new voucher marked its source line, and its approval history lists its statuses
        Assert.True(New XPCollection(Of tblJournalVoucherD)(books.Db.NewSession(), CriteriaOperator.Parse("tblJournalVoucherH.SerialNo = 1001")).Single().SelectedAssets)
        Dim history As New ApprovedHistory()
        books.Open(history, posted)
        ' ShowPopup returns the popup window, whose list shows the posted voucher's status
        ' history.
        Dim popup As ListView = CType(history.Actions("ApprovedCapHistory"), PopupWindowShowAction).ShowPopup().View
        Assert.Equal(2, popup.CollectionSource.List.Count)
    End Sub

    <Fact>
    Public Sub DepreciationIsCalculatedForTheDaysSinceTheCapitalizationAndPostedToTheAssetsAccounts()
        Dim books As New AssetBooks()
        ' The car is capitalized first, so there is a cost to depreciate.
        books.Capitalize(2, 1200, #1/10/2026#)
        Dim voucher As assetsDepreciationVoucherH = books.Os.CreateObject(Of assetsDepreciationVoucherH)()
        voucher.FromAssetNo = books.Car
        voucher.ToAssetNo = books.Car
        voucher.DateCalculation = #12/31/2026#
        Dim controller As New ctrFixedAssetsDocStatus()
        books.Open(controller, voucher)
        books.Press(controller, "CalculatingDepreciation")

        ' 20 % a year of 1200 for the 355 days since 10 January
        Dim line As assetsDepreciationVoucherD = books.Reloaded(voucher).assetsDepreciationVoucherDs.Single()
        ' 1200 × 20 % = 240 a year; 240 × 355 / 365 = 233.4246…, stored as 233.425.
        Assert.Equal(233.425, line.TotalDepreciationOfPeriod)
        ' DaysNumber counts the days from the capitalization's FinancialDate to DateCalculation,
        ' 355 here.
        Assert.Equal(355L, line.assetsDepreciationVoucherItems.Single().DaysNumber)
        ' Os reloads the state the calculation saved before Post edits and commits the voucher.
        books.Os.Refresh()
        books.Post(voucher, GetType(assetsDepreciationVoucherStatus))
        Dim posted As assetsDepreciationVoucherH = books.Reloaded(voucher)
        Assert.Equal({"Depreciation expense 233.425 0", "Accumulated depreciation 0 233.425"}, books.JournalLines(posted.JournalNo))
        ' Posting adds the period's depreciation to the car's cumulative depreciation.
        Assert.Equal(233.425, books.Reloaded(books.Car).CumulativeDepreciation)
    End Sub

    <Fact>
    Public Sub SaleTakesTheUnitsSoldOutAtTheirBookValueAndPostsTheProfit()
        Dim books As New AssetBooks()
        books.Capitalize(2, 1200, #1/10/2026#)
        ' Setting depreciation directly gives the sale an uneven figure that halves to 5.2605.
        books.Car.CumulativeDepreciation = 10.521
        books.Os.Session.CommitChanges()
        Dim buyer As tblSupplier = books.Os.CreateObject(Of tblSupplier)()
        buyer.tblAccount = books.Account("Buyer")
        Dim voucher As assetsSaleVoucherH = books.Os.CreateObject(Of assetsSaleVoucherH)()
        voucher.Buyer = buyer
        Dim line As assetsSaleVoucherD = books.Os.CreateObject(Of assetsSaleVoucherD)()
        line.assetsSaleVoucherH = voucher
        line.Currency = books.Os.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        line.Asset = books.Car
        line.Quantity = 1
        line.UnitPrice = 700
        books.Os.CommitChanges()
        books.Post(voucher, GetType(assetsSaleVoucherStatus))

        ' half the car: its cost 600 and half its accumulated depreciation, each side rounded alike
        Dim journal As tblJournalVoucherH = books.Reloaded(voucher).JournalNo
        ' Selling 1 of 2 units removes cost 600 and depreciation 10.521 / 2 = 5.2605, stored as
        ' 5.261. Profit is 700 + 5.261 − 600 = 105.261, so both sides total 705.261.
        Assert.Equal({"Buyer 700 0", "Accumulated depreciation 5.261 0", "Fixed assets 0 600", "Profit on sale 0 105.261"}, books.JournalLines(journal))
        Assert.Equal(journal.LocalDrTotal, journal.LocalCrTotal)
        Dim movement As assetsAssetsTransaction = books.LastMovement()
        ' One unit leaves and one remains.
        Assert.Equal({1.0, 1.0}, {movement.OutQuantity, movement.Quantity})
    End Sub

    <Fact>
    Public Sub ExclusionWritesTheBookValueOffToTheExclusionAccount()
        Dim books As New AssetBooks()
        books.Capitalize(2, 1200, #1/10/2026#)
        Dim voucher As assetsExclusionVoucherH = books.Os.CreateObject(Of assetsExclusionVoucherH)()
        Dim line As assetsExclusionVoucherD = books.Os.CreateObject(Of assetsExclusionVoucherD)()
        line.assetsExclusionVoucherH = voucher
        line.Asset = books.Car
        line.Quantity = 2
        books.Os.CommitChanges()
        books.Post(voucher, GetType(assetsExclusionVoucherStatus))

        ' Both units are excluded with no depreciation, so the whole 1200 is written off and no
        ' units remain.
        Assert.Equal({"Excluded assets 1200 0", "Fixed assets 0 1200"}, books.JournalLines(books.Reloaded(voucher).JournalNo))
        Assert.Equal(0.0, books.LastMovement().Quantity)
    End Sub

    <Fact>
    Public Sub TransferToAnotherFundMovesTheAssetAndItsBookValueThere()
        Dim books As New AssetBooks()
        books.Capitalize(2, 1200, #1/10/2026#)
        Dim other As tblFund = books.Os.CreateObject(Of tblFund)()
        Dim voucher As assetsTransferVoucherH = books.Os.CreateObject(Of assetsTransferVoucherH)()
        Dim line As assetsTransferVoucherD = books.Os.CreateObject(Of assetsTransferVoucherD)()
        line.assetsTransferVoucherH = voucher
        line.Asset = books.Car
        line.AssetsFund = other
        line.Room = "R12"
        books.Os.CommitChanges()
        books.Post(voucher, GetType(assetsTransferVoucherStatus))

        Dim posted As assetsTransferVoucherH = books.Reloaded(voucher)
        ' A fund transfer debits and credits the same fixed assets account with the car's full
        ' book value.
        Assert.Equal({"Fixed assets 1200 0", "Fixed assets 0 1200"}, books.JournalLines(posted.JournalNo))
        ' The header keeps the posted journal's serial in JournalVoucherNo.
        Assert.Equal(posted.JournalNo.SerialNo, posted.JournalVoucherNo)
        Dim car As assetsAsset = books.Reloaded(books.Car)
        Assert.Equal(other.Oid, car.AssetsFund.Oid)
        Assert.Equal("R12", car.Room)
    End Sub

    <Fact>
    Public Sub CustodyHandsTheAssetToTheEmployeeAndReturnsItFromItsLastHolder()
        Dim books As New AssetBooks()
        ' A single unit, so the car can be held by only one employee at a time.
        books.Capitalize(1, 900, #1/10/2026#)
        Dim first As HR.HrEmployee = books.Os.CreateObject(Of HR.HrEmployee)()
        Dim second As HR.HrEmployee = books.Os.CreateObject(Of HR.HrEmployee)()
        books.Os.Session.CommitChanges()
        Dim toFirst As assetsCustodyVoucherH = CustodyVoucher(books, first)
        Dim toSecond As assetsCustodyVoucherH = CustodyVoucher(books, second)
        books.Os.CommitChanges()
        ' Each custody voucher is saved first, then advanced twice by its status action.
        For Each voucher As assetsCustodyVoucherH In {toFirst, toSecond}
            Dim controller As New ctrFixedAssetsDocStatus()
            books.Open(controller, voucher)
            books.Press(controller, "UpdateCustodyVoucher")
            books.Press(controller, "UpdateCustodyVoucher")
        Next

        Dim custodies = New XPCollection(Of assetsCustody)(books.Db.NewSession()).OrderBy(Function(c) c.SerialNo).ToArray()
        Assert.Equal({first.Oid, second.Oid}, custodies.Select(Function(c) c.EmployeeCustody.Oid).ToArray())
        ' Handing the car to the second employee closed the first custody and left the second
        ' open.
        Assert.NotNull(custodies(0).EndCustodyDate)
        Assert.Null(custodies(1).EndCustodyDate)
        ' The hand-over created exactly one return voucher, flagged Automatic and made out to the
        ' first employee.
        Dim automatic As assetsReturnsCustodyVoucherH = New XPCollection(Of assetsReturnsCustodyVoucherH)(books.Db.NewSession()).Single()
        Assert.True(automatic.Automatic)
        Assert.Equal(first.Oid, automatic.Employee.Oid)
        ' The closed custody records the return voucher's number, compared after CLng.
        Assert.Equal(automatic.SerialNo, CLng(custodies(0).ReturnsCustodyVoucherNo))
    End Sub

    <Fact>
    Public Sub ReturnCustodyEndsTheEmployeesCustody()
        Dim books As New AssetBooks()
        books.Capitalize(1, 900, #1/10/2026#)
        Dim employee As HR.HrEmployee = books.Os.CreateObject(Of HR.HrEmployee)()
        books.Os.Session.CommitChanges()
        Dim custody As assetsCustodyVoucherH = CustodyVoucher(books, employee)
        books.Os.CommitChanges()
        Dim controller As New ctrFixedAssetsDocStatus()
        books.Open(controller, custody)
        books.Press(controller, "UpdateCustodyVoucher")
        books.Press(controller, "UpdateCustodyVoucher")

        ' The two presses left exactly one custody, and Single throws otherwise.
        Dim held As assetsCustody = New XPCollection(Of assetsCustody)(books.Os.Session).Single()
        Dim voucher As assetsReturnsCustodyVoucherH = books.Os.CreateObject(Of assetsReturnsCustodyVoucherH)()
        voucher.Employee = employee
        Dim line As assetsReturnsCustodyVoucherD = books.Os.CreateObject(Of assetsReturnsCustodyVoucherD)()
        line.assetsReturnsCustodyVoucherH = voucher
        line.Asset = books.Car
        ' The return line points to the held custody by its SerialNo.
        line.CustodyNo = held.SerialNo
        books.Os.CommitChanges()
        controller = New ctrFixedAssetsDocStatus()
        books.Open(controller, voucher)
        books.Press(controller, "UpdateReturnsCustodyVoucher")
        ' The second press is the one that ends the custody.
        books.Press(controller, "UpdateReturnsCustodyVoucher")

        Dim ended As assetsCustody = books.Reloaded(held)
        Assert.NotNull(ended.EndCustodyDate)
        Assert.Equal(books.Reloaded(voucher).SerialNo, CLng(ended.ReturnsCustodyVoucherNo))
        ' Three status rows: the starting status plus one per press.
        Assert.Equal(3, books.Reloaded(voucher).assetsReturnsCustodyVoucherDocStatuses.Count)
    End Sub

    <Fact>
    Public Sub ATransferIsSavedWhenOnlyItsFirstLineMovesTheAsset()
        Dim books As New AssetBooks()
        Dim voucher As assetsTransferVoucherH = books.Os.CreateObject(Of assetsTransferVoucherH)()
        Dim moved As assetsTransferVoucherD = books.Os.CreateObject(Of assetsTransferVoucherD)()
        moved.assetsTransferVoucherH = voucher
        moved.Asset = books.Car
        moved.AssetsFund = books.Os.CreateObject(Of tblFund)()
        ' This second line has no fund, so it moves nothing. Saving must still keep both lines.
        Dim unchanged As assetsTransferVoucherD = books.Os.CreateObject(Of assetsTransferVoucherD)()
        unchanged.assetsTransferVoucherH = voucher
        unchanged.Asset = books.Car
        books.Os.CommitChanges()

        Assert.Equal(2, books.Reloaded(voucher).assetsTransferVoucherDs.Count)
    End Sub

    <Fact>
    Public Sub AVouchersStatusHistoryKeepsEveryRowAfterItsAuditDateIsRead()
        Dim books As New AssetBooks()
        Dim voucher As assetsExclusionVoucherH = books.Os.CreateObject(Of assetsExclusionVoucherH)()
        books.Os.CommitChanges()
        ' The voucher moves straight to the status with SerialNo 2 without using the action.
        voucher.assetsStatus = books.Os.FindObject(Of assetsExclusionVoucherStatus)(CriteriaOperator.Parse("SerialNo = 2"))
        books.Os.CommitChanges()

        Dim audited As assetsExclusionVoucherH = books.Reloaded(voucher)
        ' After that change the reloaded voucher has an AuditDate and two status rows.
        Assert.NotEqual(Date.MinValue, audited.AuditDate)
        Assert.Equal(2, audited.assetsExclusionVoucherDocStatuses.Count)
    End Sub

    <Fact>
    Public Sub TheApprovalHistoryOfAVoucherListWithNoVoucherOpensEmpty()
        Dim books As New AssetBooks()
        Dim history As New ApprovedHistory()
        Dim app As New WinApplication() With {.Security = books.Db.Security, .ObjectSpaceProvider = New XPObjectSpaceProvider(books.Db.ConnectionString)}
        Dim frame As New Frame(app, TemplateContext.View, history)
        ' A list view with no current object is open, so the popup has no voucher to show history
        ' for.
        frame.SetView(app.CreateListView(books.Os, GetType(assetsSaleVoucherH), True))

        Dim popup As ListView = CType(history.Actions("ApprovedSaleHistory"), PopupWindowShowAction).ShowPopup().View
        Assert.Equal(0, popup.CollectionSource.List.Count)
    End Sub

    <Fact>
    Public Sub AnAssetIsPickedOnASaleLineWhileAnotherLineHasNoAssetYet()
        Dim books As New AssetBooks()
        Dim voucher As assetsSaleVoucherH = books.Os.CreateObject(Of assetsSaleVoucherH)()
        books.Os.CreateObject(Of assetsSaleVoucherD)().assetsSaleVoucherH = voucher
        Dim line As assetsSaleVoucherD = books.Os.CreateObject(Of assetsSaleVoucherD)()
        line.assetsSaleVoucherH = voucher
        ' The asset goes on the second line while the first line still has none.
        line.Asset = books.Car

        Assert.Same(books.Car, line.Asset)
    End Sub

    <Fact>
    Public Sub ASaleLinesNetSalesFollowsAQuantityEnteredAfterItsPrice()
        Dim books As New AssetBooks()
        books.Capitalize(2, 1200, #1/10/2026#)
        books.Car.CumulativeDepreciation = 10.521
        books.Os.Session.CommitChanges()
        Dim line As assetsSaleVoucherD = books.Os.CreateObject(Of assetsSaleVoucherD)()
        line.Currency = books.Os.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        line.Asset = books.Car
        line.UnitPrice = 700
        ' Quantity comes after price, so NetSales must recompute when the quantity changes.
        line.Quantity = 1

        ' 700 for one car of cost 600 that carries half the accumulated depreciation
        Assert.Equal(105.2605, Math.Round(line.NetSales, 4))
    End Sub

    ''' <summary>
    ''' Builds an uncommitted custody voucher with one line for the car, and callers commit it.
    ''' </summary>
    Private Shared Function CustodyVoucher(ByVal books As AssetBooks, ByVal employee As HR.HrEmployee) As assetsCustodyVoucherH
        Dim voucher As assetsCustodyVoucherH = books.Os.CreateObject(Of assetsCustodyVoucherH)()
        voucher.Employee = employee
        Dim line As assetsCustodyVoucherD = books.Os.CreateObject(Of assetsCustodyVoucherD)()
        line.assetsCustodyVoucherH = voucher
        line.Asset = books.Car
        Return voucher
    End Function
End Class
