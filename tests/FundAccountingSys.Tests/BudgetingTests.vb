' Tests of the budgeting module in two groups. The first group covers the amendment vouchers: each
' new header takes a negative draft serial that counts down across sessions, and its credit total
' is the sum of its lines. The second group drives an expenses voucher through the BSDocStatus
' controller's Audit, Transmit and Invert actions inside a WinApplication frame. It then reads the
' voucher back in a new session to check its status serial, its counter-given number, its stage
' history and the approval popup. NewBudgetCatalog and RunUpdater build the catalog that the
' workflow test needs: first the schema, then the module updater's database work, in that order.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports BudgetingSystem
Imports Xunit

''' <summary>
''' Each test starts its own TestDatabase, so the draft serials it asserts begin from -1 with no
''' rows left by other tests.
''' </summary>
Public Class BudgetAmendmentTests
    <Fact>
    Public Sub AmendmentVouchersTakeNegativeSerialsAndTotalTheirLines()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim first As New BSBudgetAmendmentRevenueVoucherH(uow)
        uow.CommitChanges()
        ' The first header is committed before this one is made, so the asserted -2 shows that the
        ' next draft serial counts down past a committed one.
        Dim v As New BSBudgetAmendmentRevenueVoucherH(uow)
        Dim a As New BSBudgetAmendmentRevenueVoucherD(uow) With {.BSBudgetAmendmentRevenueVoucherH = v}
        Dim b As New BSBudgetAmendmentRevenueVoucherD(uow) With {.BSBudgetAmendmentRevenueVoucherH = v}
        ' CrTotal is read without a commit, so the header sums its lines' credits from memory: 150
        ' + 50.5 = 200.5.
        a.CrAmount = 150
        b.CrAmount = 50.5

        Assert.Equal(-1, first.SerialNo)
        Assert.Equal(-2, v.SerialNo)
        Assert.Equal(200.5, v.CrTotal)
    End Sub

    ''' <summary>
    ''' Opening two windows is modelled as two sessions on one database, each creating a header
    ''' before either commits.
    ''' </summary>
    <Fact>
    Public Sub AmendmentsOpenedSideBySideKeepTheirDraftSerialsApartFromTheNextOne()
        Dim db As New TestDatabase()
        Dim firstWindow As UnitOfWork = db.NewSession()
        Dim secondWindow As UnitOfWork = db.NewSession()
        Dim first As New BSBudgetAmendmentExpensesVoucherH(firstWindow)
        Dim second As New BSBudgetAmendmentExpensesVoucherH(secondWindow)
        firstWindow.CommitChanges()
        secondWindow.CommitChanges()
        Dim third As New BSBudgetAmendmentExpensesVoucherH(db.NewSession())

        ' The asserted -1, -2 and -3 show that the two headers made in parallel did not take the
        ' same draft serial, and that the third, made after both commits, continues below them.
        Assert.Equal({-1, -2, -3}, {first.SerialNo, second.SerialNo, third.SerialNo})
    End Sub
End Class

''' <summary>
''' The workflow tests depend on status rows whose SerialNo is 0, 1 and 2. The test's assertions tie
''' these to the entered, audited and posted stages, and only the posted row sets MakePositive.
''' </summary>
Public Class BudgetWorkflowTests
    ''' <summary>A catalog with the budgeting tables and the triggers its module's updater installs.</summary>
    Private Shared Function NewBudgetCatalog() As TestDatabase
        ' UpdateSchema must run before RunUpdater, because the updater's work on the database
        ' needs the budgeting tables to exist.
        Dim db As New TestDatabase(onServer:=True)
        db.NewSession().UpdateSchema(GetType(BSExpensesVocuherH).Assembly)
        RunUpdater(db)
        Return db
    End Function

    ''' <summary>Budgeting's module updater, run from the program's folder as the program runs it.</summary>
    Friend Shared Sub RunUpdater(ByVal db As TestDatabase)
        ' The current directory is process-wide, so it is saved here and put back in the Finally
        ' block even if an updater throws, which keeps later tests from running in the wrong
        ' folder.
        Dim folder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' GetModuleUpdaters is given an object space on this test database and version 1.0 as
            ' the database's current version; each updater returned then runs its after-schema
            ' step in the order given.
            For Each updater As ModuleUpdater In New BudgetingSystemModule().GetModuleUpdaters(db.NewObjectSpace(), New Version(1, 0))
                updater.UpdateDatabaseAfterUpdateSchema()
            Next
        Finally
            Environment.CurrentDirectory = folder
        End Try
    End Sub

    <Fact>
    Public Sub AuditAndTransmitMoveAnExpensesVoucherUpItsStagesNumberItFromItsCounterAndKeepItsHistory()
        ' This test needs the catalog from NewBudgetCatalog, while the other tests use a plain
        ' TestDatabase without the updater's work.
        Dim db As TestDatabase = NewBudgetCatalog()
        Dim uow As UnitOfWork = db.NewSession()
        Dim month As New OpenedClosedMonths(uow) With {.MonthOrder = Now.Month, .PaymentVoucher = True}
        ' The test later expects the voucher's posted number to be 100, so this counter row, with
        ' SerialNo 4 and InitialCounter 100, is the one the Transmit stage numbers expenses
        ' vouchers from.
        Dim counter As New tblCounter(uow) With {.SerialNo = 4, .InitialCounter = 100}
        Dim entered As New BSConfExpensesVocuher(uow) With {.SerialNo = 0, .StatusNativeName = "مدخل"}
        Dim audited As New BSConfExpensesVocuher(uow) With {.SerialNo = 1, .StatusNativeName = "مدقق"}
        Dim posted As New BSConfExpensesVocuher(uow) With {.SerialNo = 2, .StatusNativeName = "مرحل", .MakePositive = True}
        ' The months, counter and statuses are committed before the application and object space
        ' are created, so the voucher and the controller can find them in the database.
        uow.CommitChanges()

        ' The application uses the test database's security and connection string, so the views it
        ' creates read the rows committed above.
        Dim app As New WinApplication() With {.Security = db.Security, .ObjectSpaceProvider = New DevExpress.ExpressApp.Xpo.XPObjectSpaceProvider(db.ConnectionString)}
        Dim os As IObjectSpace = db.NewObjectSpace()
        Dim voucher As BSExpensesVocuherH = os.CreateObject(Of BSExpensesVocuherH)()
        ' The voucher is saved before the controller sees it, so each action works on a persisted
        ' object with a key.
        os.CommitChanges()
        Dim controller As New BSDocStatus()
        ' The controller is registered with the frame first, and SetView then attaches the detail
        ' view, which is what makes the controller's actions available for this voucher.
        Dim frame As New Frame(app, TemplateContext.View, controller)
        Dim view As DetailView = app.CreateDetailView(os, "BudgetingSystem.BSExpensesVocuherH_DetailView", True, voucher)
        frame.SetView(view)

        ' Audit moves the voucher to the status with serial 1, but its own SerialNo stays at the
        ' draft value -1.
        CType(controller.Actions("BSAudit"), SimpleAction).DoExecute()
        Assert.Equal(1L, voucher.BSConfExpensesVocuher.SerialNo)
        Assert.Equal(-1, voucher.SerialNo)
        ' Transmit moves it to the MakePositive status (serial 2). The voucher then takes 100 from
        ' the counter, and PreviousSerialNo keeps the draft -1 it had before.
        CType(controller.Actions("BSTransmit"), SimpleAction).DoExecute()
        Assert.Equal(2L, voucher.BSConfExpensesVocuher.SerialNo)
        Assert.Equal(100, voucher.SerialNo)
        Assert.Equal(-1L, voucher.PreviousSerialNo)
        ' Once posted, the view's model no longer allows editing.
        Assert.False(view.Model.AllowEdit)
        CType(controller.Actions("BSInvertVoucher"), SimpleAction).DoExecute()

        ' A fresh session reads the stored row rather than the cached object, which proves the
        ' actions committed their changes.
        Dim saved As BSExpensesVocuherH = db.NewSession().GetObjectByKey(Of BSExpensesVocuherH)(voucher.Oid)
        Assert.True(saved.UnderInvert)
        ' Ordering the history by each new status's serial lists the entered, audited and posted
        ' stage names in stage order, one row per action that changed the status.
        Dim history = saved.BSExpensesVocuherDocStatuses.OrderBy(Function(s) s.NewStatus.SerialNo).Select(Function(s) s.NewStatus.StatusNativeName)
        Assert.Equal({"مدخل", "مدقق", "مرحل"}, history.ToArray())
        Assert.Equal(Today, saved.PostingDate.Date)
        ' PosterName is the user name of the test database's security user, the one the
        ' application runs under.
        Assert.Equal(db.User.UserName, saved.PosterName)
        Dim approvals As New BSApprovalHistory()
        ' A second frame hosts the BSApprovalHistory controller over the same voucher, so its
        ' popup action can be shown without the first frame.
        Dim historyFrame As New Frame(app, TemplateContext.View, approvals)
        historyFrame.SetView(app.CreateDetailView(os, "BudgetingSystem.BSExpensesVocuherH_DetailView", True, voucher))
        Dim popup As ListView = CType(approvals.Actions("ExpensesApprovalHistory"), PopupWindowShowAction).ShowPopup().View
        ' The popup lists 3 rows, one per stage the voucher passed through.
        Assert.Equal(3, popup.CollectionSource.List.Count)
    End Sub

    <Fact>
    Public Sub AfterAuditTheVoucherOffersTransmitAndNoSecondAudit()
        ' There is no counter row and no updater run here, because the test stops after Audit and
        ' only checks which actions are enabled.
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim month As New OpenedClosedMonths(uow) With {.MonthOrder = Now.Month, .PaymentVoucher = True}
        Dim entered As New BSConfExpensesVocuher(uow) With {.SerialNo = 0, .StatusNativeName = "مدخل"}
        Dim audited As New BSConfExpensesVocuher(uow) With {.SerialNo = 1, .StatusNativeName = "مدقق"}
        Dim posted As New BSConfExpensesVocuher(uow) With {.SerialNo = 2, .StatusNativeName = "مرحل", .MakePositive = True}
        uow.CommitChanges()
        Dim app As New WinApplication() With {.Security = db.Security, .ObjectSpaceProvider = New DevExpress.ExpressApp.Xpo.XPObjectSpaceProvider(db.ConnectionString)}
        Dim os As IObjectSpace = db.NewObjectSpace()
        Dim voucher As BSExpensesVocuherH = os.CreateObject(Of BSExpensesVocuherH)()
        os.CommitChanges()
        Dim controller As New BSDocStatus()
        Dim frame As New Frame(app, TemplateContext.View, controller)
        frame.SetView(app.CreateDetailView(os, "BudgetingSystem.BSExpensesVocuherH_DetailView", True, voucher))

        CType(controller.Actions("BSAudit"), SimpleAction).DoExecute()

        Assert.Equal(1L, voucher.BSConfExpensesVocuher.SerialNo)
        ' At status 1 Audit is disabled and Transmit is enabled, so a user cannot audit twice in a
        ' row.
        Assert.False(controller.Actions("BSAudit").Enabled)
        Assert.True(controller.Actions("BSTransmit").Enabled)
    End Sub

    <Fact>
    Public Sub ReadingAVouchersStageDatesLeavesItsWholeHistory()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' The history rows are built by hand, each with a new unnumbered status row named for its
        ' stage, all dated today, with no controller involved.
        Dim voucher As New BSExpensesVocuherH(uow)
        Dim clerk = uow.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(db.User.Oid)
        For Each stage As String In {"مدخل", "مدقق", "مرحل"}
            Dim row As New BSExpensesVocuherDocStatus(uow) With {.BSExpensesVocuherH = voucher, .DateTransaction = Today, .User = clerk,
                .NewStatus = New BSConfExpensesVocuher(uow) With {.StatusNativeName = stage}}
        Next
        uow.CommitChanges()

        ' AuditDate is read from the history rows, and the count check after it shows that reading
        ' it leaves all three rows in place.
        Assert.Equal(Today, voucher.AuditDate.Date)
        Assert.Equal(3, voucher.BSExpensesVocuherDocStatuses.Count)
    End Sub
End Class
