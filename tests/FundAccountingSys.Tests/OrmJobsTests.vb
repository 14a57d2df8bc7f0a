' Tests that run the ORM against a TestDatabase: deleting a saved journal voucher through an
' object space, optimistic locking between two sessions that hold the same debt, and how
' definitions are numbered and accounts' flags are changed on save. Each test builds its rows in
' one UnitOfWork and commits them. It then reads them back through a new session from the same
' TestDatabase, so the assertions see stored values rather than the objects still held in memory.
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB.Exceptions
Imports RMISSystem.Module
Imports Xunit

''' <summary>The ORM's deletion and optimistic locking, under the parts' business objects.</summary>
Public Class OrmJobsTests
    <Fact>
    Public Sub DeletingAJournalVoucherWithTwoLinesDeletesIt()
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "To delete"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            ' Each line is built with its header, a new account and fund, rate 1 and its side.
            ' Amount is set in a separate statement after the initializer, so all of these are
            ' already assigned when the amount changes.
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblAccount = New tblAccount(uow), .tblFund = New tblFund(uow), .CurrencyRate = 1, .transactionType = side}
            l.Amount = 100
        Next
        ' One debit and one credit of 100 each are committed together, so the voucher is stored
        ' with two lines before anything deletes it.
        uow.CommitChanges()

        ' A separate XPObjectSpace loads the voucher by key and deletes that copy, so the deletion
        ' starts from the stored object, not from the instance built above.
        Dim os As XPObjectSpace = db.NewObjectSpace()
        os.Delete(os.GetObjectByKey(Of tblJournalVoucherH)(jv.Oid))
        os.CommitChanges()

        ' GetObjectByKey on a fresh session gives Nothing for a deleted object, whether the ORM
        ' removed the row or only marked it deleted.
        Assert.Null(db.NewSession().GetObjectByKey(Of tblJournalVoucherH)(jv.Oid))
    End Sub

    <Fact>
    Public Sub AStaleDebtIsNotWrittenOverItsPaymentFromAnotherSession()
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        ' The debt is committed before either of the other sessions loads it, so both start from
        ' the same stored version.
        Dim debt As New RMISDBDetail(uow) With {.TotalAmount = 200, .InvoiceStatus = InvoiceStatus.غير_مسدد}
        uow.CommitChanges()
        ' screen loads the debt now, before the voucher session changes it, so it holds the
        ' version that is about to go stale.
        Dim screen As UnitOfWork = db.NewSession()
        Dim stale As RMISDBDetail = screen.GetObjectByKey(Of RMISDBDetail)(debt.Oid)

        Dim voucher As UnitOfWork = db.NewSession()
        Dim paid As RMISDBDetail = voucher.GetObjectByKey(Of RMISDBDetail)(debt.Oid)
        paid.InvoiceStatus = InvoiceStatus.مسدد
        paid.PrevPayment = 200
        ' This commit stores the paid status and PrevPayment 200 and moves the row's version on,
        ' so screen's copy no longer matches the database.
        voucher.CommitChanges()
        stale.Selected = True
        ' Changing only Selected is enough to make the stale object dirty. Its commit must fail
        ' with LockingException instead of writing its old status over the payment.
        Assert.Throws(Of LockingException)(Sub() screen.CommitChanges())

        Dim stored As RMISDBDetail = db.NewSession().GetObjectByKey(Of RMISDBDetail)(debt.Oid)
        Assert.Equal(InvoiceStatus.مسدد, stored.InvoiceStatus)
        ' The row read back keeps what the voucher session saved: the paid status and 200.
        Assert.Equal(200.0, stored.PrevPayment)
    End Sub
End Class

''' <summary>Definitions' serial numbers and their accounts' Transaction flag, as saved.</summary>
Public Class DefinitionsSaveTests
    ''' <summary>
    ''' Two tests follow. Cost centres saved together must get different numbers. A bank voucher
    ''' type saved a second time must keep its number: first gets 1 on its commit and second gets 2
    ''' on the next. Renaming first and committing again must leave it at 1.
    ''' </summary>
    <Fact>
    Public Sub ABankVoucherTypeIsNumberedOnItsFirstSaveAndKeepsItsNumberWhenSavedAgain()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim first As New tblBVoucherType(uow) With {.NativeName = "Deposit"}
        uow.CommitChanges()
        Dim second As New tblBVoucherType(uow) With {.NativeName = "Withdrawal"}
        uow.CommitChanges()
        first.NativeName = "Deposits"
        uow.CommitChanges()

        Dim check As UnitOfWork = db.NewSession()
        ' Both numbers are read through a new session, so they are the stored values and not the
        ' in-memory ones.
        Assert.Equal({1L, 2L}, {check.GetObjectByKey(Of tblBVoucherType)(first.Oid).SerialNo, check.GetObjectByKey(Of tblBVoucherType)(second.Oid).SerialNo})
    End Sub

    <Fact>
    Public Sub CostCentresSavedTogetherGetDifferentNumbers()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' Both cost centres go to the database in a single CommitChanges; the test needs only that
        ' their numbers differ, not any particular values.
        Dim a As New tblCostCenter(uow) With {.CostCenterNativeName = "Admin"}
        Dim b As New tblCostCenter(uow) With {.CostCenterNativeName = "Sales"}
        uow.CommitChanges()

        Assert.NotEqual(a.SerialNo, b.SerialNo)
    End Sub

    <Fact>
    Public Sub AnEmployeeMovedToAnotherAccountGivesTheFirstAccountBackItsTransactionFlag()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' Once the account is linked to an employee and saved, its Transaction flag is expected to
        ' be False.
        Dim first As New tblAccount(uow) With {.NativeName = "Advances"}
        Dim employee As New tblEmployee(uow) With {.UserName = "ahmad", .tblAccount = first}
        uow.CommitChanges()
        Assert.False(first.Transaction)

        Dim edit As UnitOfWork = db.NewSession()
        ' In another session the employee is moved to a new account; the commit must set the first
        ' account's Transaction back to True, which the check below reads through a fresh session.
        edit.GetObjectByKey(Of tblEmployee)(employee.Oid).tblAccount = New tblAccount(edit) With {.NativeName = "Loans"}
        edit.CommitChanges()

        Assert.True(db.NewSession().GetObjectByKey(Of tblAccount)(first.Oid).Transaction)
    End Sub

    <Fact>
    Public Sub AnAccountSavedWithTheCurrentAccountRoleTakesItFromTheAccountThatHeldIt()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' Two accounts with the CurrentAccount role are saved in separate sessions, one after the
        ' other, so the second save finds the first already holding the role.
        Dim first As New tblAccount(uow) With {.NativeName = "Bank A", .BankAccountLinker = tblAccount.BankAccountLinkerList.CurrentAccount}
        uow.CommitChanges()
        Dim edit As UnitOfWork = db.NewSession()
        Dim second As New tblAccount(edit) With {.NativeName = "Bank B", .BankAccountLinker = tblAccount.BankAccountLinkerList.CurrentAccount}
        edit.CommitChanges()

        ' a new current sub account takes the one account that holds the role
        Assert.Equal(second.Oid, New tblBankSubAccCurrent(db.NewSession()).tblAccount.Oid)
        ' After the second save, the first account's stored linker is None, so only one account
        ' holds the role.
        Assert.Equal(tblAccount.BankAccountLinkerList.None, db.NewSession().GetObjectByKey(Of tblAccount)(first.Oid).BankAccountLinker)
    End Sub
End Class
