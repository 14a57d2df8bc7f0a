' Checks that a posted budget expenses voucher shows up in an account's balances. An account and
' its fund are both flagged to calculate free balance, and a voucher with one debit line on that
' account is saved. BSDocStatus then runs its audit and transmit actions on the voucher's detail
' view, in that order. A new session then reads the account back, and new amendment and bank
' voucher lines read its expected and free balances.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.Xpo
Imports BudgetingSystem
Imports Xunit

Public Class BudgetLedgerTests
    <Fact>
    Public Sub APostedExpensesVoucherGivesItsAccountAnExpectedBalanceAndAFreeBalance()
        Dim db As New TestDatabase(installed:=True)
        ' The catalog is installed and the budgeting updater is run before any budget objects are
        ' created.
        BudgetWorkflowTests.RunUpdater(db)
        Dim os As IObjectSpace = db.NewObjectSpace()
        Dim fund As tblFund = os.CreateObject(Of tblFund)()
        Dim account As tblAccount = os.CreateObject(Of tblAccount)()
        account.tblFund = fund
        fund.CalculateFreeBalance = True
        account.CalculateFreeBalance = True
        Dim voucher As BSExpensesVocuherH = os.CreateObject(Of BSExpensesVocuherH)()
        Dim line As BSExpensesVocuherD = os.CreateObject(Of BSExpensesVocuherD)()
        line.BSExpensesVocuherH = voucher
        line.tblAccount = account
        line.DrAmount = 750.5
        os.CommitChanges()

        ' The application gets the test database's security and connection so that its detail view
        ' works against the same catalog as os.
        Dim app As New WinApplication() With {.Security = db.Security, .ObjectSpaceProvider = New DevExpress.ExpressApp.Xpo.XPObjectSpaceProvider(db.ConnectionString)}
        Dim controller As New BSDocStatus()
        Dim frame As New Frame(app, TemplateContext.View, controller)
        frame.SetView(app.CreateDetailView(os, "BudgetingSystem.BSExpensesVocuherH_DetailView", True, voucher))
        ' The voucher is audited and then transmitted; the balances checked below are expected
        ' only after both steps.
        CType(controller.Actions("BSAudit"), SimpleAction).DoExecute()
        CType(controller.Actions("BSTransmit"), SimpleAction).DoExecute()

        Dim uow As UnitOfWork = db.NewSession()
        ' The account is loaded again in the new session, so the lines created in that session
        ' refer to an object of their own session and see its saved state.
        Dim ledgerAccount As tblAccount = uow.GetObjectByKey(Of tblAccount)(account.Oid)
        Dim amendment As New BSBudgetAmendmentExpensesVoucherD(uow) With {.tblAccount = ledgerAccount}
        Dim bankLine As New tblBankVoucherD(uow) With {.tblAccount = ledgerAccount}
        Assert.Equal(750.5, amendment.ExpectedBalance)
        Assert.Equal(750.5, bankLine.AccountFreeBalance)
        ' The single line of 750.5 is expected to appear in the account's expected balance, its
        ' free balance and the fund's free balance alike.
        Assert.Equal(750.5, bankLine.FundFreeBalance)
    End Sub
End Class
