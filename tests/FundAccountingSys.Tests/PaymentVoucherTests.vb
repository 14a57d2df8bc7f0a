' Tests that set properties on voucher business objects in a session and check what the objects
' compute: negative draft serial numbers, the creating user and default currency, exchange rates
' taken from the rate archive by operation date, header totals from lines, the fund count check,
' local amounts that must not change a typed rate, and saving through an object space with the
' validation module's rules. Most tests work in one UnitOfWork on a fresh TestDatabase and assert
' right after a property is set, without committing. Tests that commit read their results back
' through a new session or from the object space. NewGrantsAndDollar builds, in one commit, a
' limited account and a currency with an archived rate for the free-balance test.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Xpo
Imports Xunit

Public Class PaymentVoucherTests
    <Fact>
    Public Sub NewVoucherTakesNextNegativeSerialCreatorAndDefaultCurrency()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' The currency flagged isDefault is the one a new voucher is expected to pick; rate 1
        ' makes it the local currency.
        Dim dinar As New tblCurrency(uow) With {.isDefault = True, .CurrencyRate = 1}
        Dim first As New tblPaymentH(uow)
        uow.CommitChanges()

        ' second is created after first was committed: first reads -1 and second -2, so draft
        ' numbers count down from -1. The creator is expected to be the TestDatabase's user.
        Dim second As New tblPaymentH(uow)
        Assert.Equal(-1, CInt(first.SerialNo))
        Assert.Equal(-2, CInt(second.SerialNo))
        Assert.Equal(db.User.Oid, second.CRUser.Oid)
        Assert.Equal(dinar.Oid, second.tblCurrency.Oid)
    End Sub

    <Fact>
    Public Sub ForeignCurrencyRateComesFromTheArchiveForTheOperationDate()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim dollar As New tblCurrency(uow) With {.CurrencyRate = 9}
        ' The same currency has rates of 1.5 and 2 archived at two dates. The operation date falls
        ' between them, so the expected 1.5 is the latest rate archived on or before that date.
        ' The currency's own CurrencyRate of 9 is not used.
        Dim january As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #1/1/2026#, .NewRate = 1.5}
        Dim june As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #6/1/2026#, .NewRate = 2}
        uow.CommitChanges()

        Dim v As New tblPaymentH(uow)
        ' The date is set before the currency, so it is already in place when assigning the
        ' currency looks up the rate.
        v.FinancialOperationDate = #3/15/2026#
        v.tblCurrency = dollar
        Assert.Equal(1.5, v.CurrencyRate)
    End Sub

    <Fact>
    Public Sub LineAmountsTotalOnTheHeader()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim v As New tblPaymentH(uow)
        Dim a As New tblPaymentD(uow) With {.tblPaymentH = v}
        Dim b As New tblPaymentD(uow) With {.tblPaymentH = v}
        ' The header is never committed, yet it must show 100 + 25.5 = 125.5 as soon as the lines'
        ' amounts change.
        a.CrAmount = 100
        b.CrAmount = 25.5
        Assert.Equal(125.5, v.TotalAmount)
    End Sub

    <Fact>
    Public Sub ADebitLineJoiningAComplexPaymentRechecksItsFundsThoughItHasNoCreditHeader()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim a As New tblFund(uow)
        Dim b As New tblFund(uow)
        Dim v As New tblComplexPaymentH(uow)
        ' Funds a and b each appear on one credit line and one debit line.
        Dim c1 As New tblComplexPaymentD(uow) With {.Credit_tblComplexPaymentH = v, .tblFund = a}
        Dim c2 As New tblComplexPaymentD(uow) With {.Credit_tblComplexPaymentH = v, .tblFund = b}
        Dim d1 As New tblComplexPaymentD(uow) With {.Debit_tblComplexPaymentH = v, .tblFund = a}
        ' d2 is created with no header at all and only then given its debit header. This exercises
        ' the debit-header assignment on a line whose credit header is Nothing. The header's fund
        ' count check must then come out False.
        Dim d2 As New tblComplexPaymentD(uow) With {.tblFund = b}
        d2.Debit_tblComplexPaymentH = v
        Assert.False(v.IsValidNumOfFunds)
    End Sub

    <Fact>
    Public Sub DraftNumbersOfBankVouchersSavedOneAfterAnotherAreNotRepeated()
        Dim db As New TestDatabase()
        ' Each voucher lives in its own session and they are committed one at a time. They must
        ' read -1 and -2, and a third made afterwards must read -3, so numbers of saved drafts are
        ' not handed out again.
        Dim first As New tblBankVoucherH(db.NewSession())
        Dim second As New tblBankVoucherH(db.NewSession())
        CType(first.Session, UnitOfWork).CommitChanges()
        CType(second.Session, UnitOfWork).CommitChanges()
        Dim third As New tblBankVoucherH(db.NewSession())
        Assert.Equal({-1L, -2L, -3L}, {first.SerialNo, second.SerialNo, third.SerialNo})
    End Sub

    <Fact>
    Public Sub BankVoucherRateIsTheArchivedRateOfItsOwnCurrency()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' Two currencies each have their own archived rate. Assigning the dollar must give its
        ' 1.5, not the euro's 4.2, which was archived later, nor the dollar's stored 9.
        Dim dollar As New tblCurrency(uow) With {.CurrencyRate = 9}
        Dim euro As New tblCurrency(uow) With {.CurrencyRate = 4}
        Dim january As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #1/1/2026#, .NewRate = 1.5}
        Dim february As New tblCurrencyRateArchive(uow) With {.tblCurrency = euro, .CurrencyDate = #2/1/2026#, .NewRate = 4.2}
        uow.CommitChanges()

        Dim v As New tblBankVoucherH(uow) With {.FinancialOperationDate = #3/15/2026#}
        ' (a currency with no archived rate found shows a message box, closed here)
        TestDatabase.ClosingMessageBoxes(Sub() v.tblCurrency = dollar)
        Assert.Equal(1.5, v.CurrencyRate)
    End Sub

    <Fact>
    Public Sub ALocalAmountTypedBeforeTheAmountLeavesTheBankVouchersRate()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' The voucher's rate of 3.75 is given on the header, and its transaction type is Debit.
        Dim v As New tblBankVoucherH(uow) With {.CurrencyRate = 3.75, .TransactionType = New TransactionType(uow) With {.transactionType = TransactionType.TransType.Debit}}
        Dim line As New tblBankVoucherD(uow) With {.tblBankVoucherH = v}
        line.LocalCrAmount = 375
        ' The local amount 375 is typed before the amount 100. Although 375 / 100 happens to equal
        ' 3.75, the test checks that typing the amount keeps both the header's rate and the typed
        ' local amount.
        line.Amount = 100
        Assert.Equal(3.75, v.CurrencyRate)
        Assert.Equal(375.0, line.LocalCrAmount)
    End Sub

    <Fact>
    Public Sub BankVoucherTotalsShowLinesShortOfTheVoucherAmount()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        Dim v As New tblBankVoucherH(uow) With {.CurrencyRate = 1, .TransactionType = New TransactionType(uow) With {.transactionType = TransactionType.TransType.Debit}}
        ' The voucher's local amount is 1000 at rate 1, and its single line is 999.
        v.LocalAmount = 1000
        Dim line As New tblBankVoucherD(uow) With {.tblBankVoucherH = v}
        line.Amount = 999
        ' the grid ends the line's edit; the bank's own side shows the voucher amount
        CType(line, System.ComponentModel.IEditableObject).EndEdit()
        Assert.Equal(1000.0, v.LocalEQUDrTotal)
        Assert.Equal(999.0, v.LocalEQUCrTotal)
    End Sub

    <Fact>
    Public Sub PaymentRateIsTheArchivedRateOfItsOwnCurrency()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim dollar As New tblCurrency(uow) With {.CurrencyRate = 9}
        Dim euro As New tblCurrency(uow) With {.CurrencyRate = 4}
        Dim january As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #1/1/2026#, .NewRate = 1.5}
        Dim february As New tblCurrencyRateArchive(uow) With {.tblCurrency = euro, .CurrencyDate = #2/1/2026#, .NewRate = 4.2}
        uow.CommitChanges()

        Dim v As New tblPaymentH(uow) With {.FinancialOperationDate = #3/15/2026#}
        TestDatabase.ClosingMessageBoxes(Sub() v.tblCurrency = dollar)
        Assert.Equal(1.5, v.CurrencyRate)
    End Sub

    <Fact>
    Public Sub ADownPaymentTickedAloneOnASavedPaymentIsSaved()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' The voucher is committed once before DownPayment is ticked, so the second commit is an
        ' update in which only that flag changed. A fresh session must read True.
        Dim v As New tblPaymentH(uow)
        uow.CommitChanges()
        v.DownPayment = True
        uow.CommitChanges()
        Assert.True(db.NewSession().GetObjectByKey(Of tblPaymentH)(v.Oid).DownPayment)
    End Sub

    <Fact>
    Public Sub ASupplierReferenceChosenBeforeTheReceiptsAccountStaysAndBringsItsAccountAndFund()
        ' The supplier owns both the payables account and the fund; the receipt starts with
        ' neither set.
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        Dim fund As New tblFund(uow)
        Dim payables As New tblAccount(uow) With {.tblAccountType = New tblAccountType(uow)}
        Dim supplier As New tblSupplier(uow) With {.tblAccount = payables, .tblFund = fund}
        Dim receipt As New tblReceiptH(uow)
        ' Choosing the supplier first must keep it as the reference and fill the receipt's account
        ' and fund from it; Assert.Same compares the very objects, not copies.
        receipt.tblAccountRef = supplier
        Assert.Same(supplier, receipt.tblAccountRef)
        Assert.Same(payables, receipt.tblAccount)
        Assert.Same(fund, receipt.tblFund)
    End Sub

    <Fact>
    Public Sub DebitCreditNotesAndSalesInvoicesOf0_3WhoseLinesAre0_1And0_2AreSaved()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim dinar As New tblCurrency(uow) With {.isDefault = True, .CurrencyRate = 1}
        Dim account As New tblAccount(uow)
        Dim supplier As New tblSupplier(uow) With {.tblAccount = account, .tblFund = New tblFund(uow)}
        Dim source As New tblFundSource(uow)
        Dim center As New tblCostCenter(uow)
        Dim project As New tblProject(uow)
        Dim activity As New tblActivity(uow)
        Dim asset As New tblAsset(uow)
        uow.CommitChanges()

        ' saved as the program's Save does, with the validation module's rules; the lines have their fund source
        Call New DevExpress.ExpressApp.Validation.ValidationModule().Setup(New DevExpress.ExpressApp.Win.WinApplication())
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = db.NewObjectSpace()
        Dim debit As tblDebtNoteH = os.CreateObject(Of tblDebtNoteH)()
        debit.tblSupplier = os.GetObject(supplier) : debit.VoucherAmount = 0.3
        Dim credit As tblCreditNoteH = os.CreateObject(Of tblCreditNoteH)()
        credit.tblSupplier = os.GetObject(supplier) : credit.VoucherAmount = 0.3
        Dim invoice As tblSalesInvoiceH = os.CreateObject(Of tblSalesInvoiceH)()
        invoice.tblSupplier = os.GetObject(supplier) : invoice.InvoiceAmount = 0.3
        ' As Doubles, 0.1 + 0.2 gives 0.30000000000000004, not exactly 0.3. An exact comparison of
        ' the line totals with the headers' 0.3 would therefore fail; the test expects all three
        ' headers to be saved anyway.
        For Each amount As Double In {0.1, 0.2}
            Dim debitLine As tblDebtNoteD = os.CreateObject(Of tblDebtNoteD)()
            Dim creditLine As tblCreditNoteD = os.CreateObject(Of tblCreditNoteD)()
            Dim invoiceLine As tblSalesInvoiceD = os.CreateObject(Of tblSalesInvoiceD)()
            debitLine.tblDebtNoteH = debit : creditLine.tblCreditNoteH = credit : invoiceLine.tblSalesInvoiceH = invoice
            ' The three line types are set through late binding on Object, which needs Option
            ' Strict Off. Each must have these five members, or the assignment fails at run time.
            For Each line As Object In New Object() {debitLine, creditLine, invoiceLine}
                line.tblAccount = os.GetObject(account)
                line.tblFundSource = os.GetObject(source)
                line.tblCostCenter = os.GetObject(center)
                line.tblProject = os.GetObject(project)
                line.tblActivity = os.GetObject(activity)
            Next
            ' Every line takes its header's fund. Debit note and invoice lines also take the
            ' supplier as account reference; the credit note line does not, and it carries a debit
            ' amount where the others carry a credit.
            debitLine.tblFund = debit.tblFund : debitLine.tblAccountRef = debit.tblSupplier : debitLine.CrAmount = amount
            creditLine.tblFund = credit.tblFund : creditLine.DrAmount = amount
            invoiceLine.tblFund = invoice.tblFund : invoiceLine.tblAccountRef = invoice.tblSupplier : invoiceLine.CrAmount = amount
            invoiceLine.tblAsset = os.GetObject(asset)
        Next
        os.CommitChanges()
        ' IsNewObject is False for each header only if that commit saved it.
        Assert.False(os.IsNewObject(debit))
        Assert.False(os.IsNewObject(credit))
        Assert.False(os.IsNewObject(invoice))
    End Sub

    ''' <summary>Grants, an account whose free balance of 200 may not be exceeded, and a dollar at 3.75 since yesterday, on an installed catalog.</summary>
    Private Shared Function NewGrantsAndDollar(ByVal os As DevExpress.ExpressApp.Xpo.XPObjectSpace) As Tuple(Of tblAccount, tblCurrency)
        ' With CalculateFreeBalance on and ExceedFreeBalance off, the account's free balance acts
        ' as a limit; the budget detail's DrAmount of 200 supplies that balance.
        Dim grants As tblAccount = os.CreateObject(Of tblAccount)()
        grants.NativeName = "Grants" : grants.CalculateFreeBalance = True : grants.ExceedFreeBalance = False
        Dim budget As BudgetingSystem.BSDataBaseDetail = os.CreateObject(Of BudgetingSystem.BSDataBaseDetail)()
        budget.tblAccount = grants : budget.DrAmount = 200
        Dim dollar As tblCurrency = os.CreateObject(Of tblCurrency)()
        dollar.NativeName = "Dollar" : dollar.CurrencyRate = 3.75
        Dim rate As tblCurrencyRateArchive = os.CreateObject(Of tblCurrencyRateArchive)()
        ' The rate is archived one day before today, so vouchers dated today find it as their
        ' latest rate and convert at 3.75.
        rate.tblCurrency = dollar : rate.CurrencyDate = Date.Today.AddDays(-1) : rate.NewRate = 3.75
        os.CommitChanges()
        Return Tuple.Create(grants, dollar)
    End Function

    <Fact>
    Public Sub ADollarLineOverItsAccountsFreeBalanceInLocalAmountMarksItsVoucher()
        ' All objects below come from this one object space, so the helper's commit and the
        ' unsaved vouchers share the same session.
        Dim os As DevExpress.ExpressApp.Xpo.XPObjectSpace = New TestDatabase(installed:=True).NewObjectSpace()
        Dim given As Tuple(Of tblAccount, tblCurrency) = NewGrantsAndDollar(os)
        ' 100 dollars are 375 in local currency, over the account's free balance of 200
        Dim receipt As tblReceiptH = os.CreateObject(Of tblReceiptH)()
        Dim receiptLine As tblReceiptD = os.CreateObject(Of tblReceiptD)()
        ' Receipt and journal lines carry the dollar on the line itself; the debit note, credit
        ' note and invoice carry it on their headers. Each line is 100 on the grants account.
        receiptLine.tblReceiptH = receipt : receiptLine.tblAccount = given.Item1 : receiptLine.tblCurrency = given.Item2 : receiptLine.DrAmount = 100
        Dim journal As tblJournalVoucherH = os.CreateObject(Of tblJournalVoucherH)()
        Dim journalLine As tblJournalVoucherD = os.CreateObject(Of tblJournalVoucherD)()
        journalLine.tblJournalVoucherH = journal : journalLine.tblAccount = given.Item1 : journalLine.tblCurrency = given.Item2 : journalLine.Amount = 100
        Dim debit As tblDebtNoteH = os.CreateObject(Of tblDebtNoteH)()
        debit.tblCurrency = given.Item2
        Dim debitLine As tblDebtNoteD = os.CreateObject(Of tblDebtNoteD)()
        debitLine.tblDebtNoteH = debit : debitLine.tblAccount = given.Item1 : debitLine.CrAmount = 100
        Dim credit As tblCreditNoteH = os.CreateObject(Of tblCreditNoteH)()
        credit.tblCurrency = given.Item2
        Dim creditLine As tblCreditNoteD = os.CreateObject(Of tblCreditNoteD)()
        creditLine.tblCreditNoteH = credit : creditLine.tblAccount = given.Item1 : creditLine.DrAmount = 100
        Dim invoice As tblSalesInvoiceH = os.CreateObject(Of tblSalesInvoiceH)()
        invoice.tblCurrency = given.Item2
        Dim invoiceLine As tblSalesInvoiceD = os.CreateObject(Of tblSalesInvoiceD)()
        invoiceLine.tblSalesInvoiceH = invoice : invoiceLine.tblAccount = given.Item1 : invoiceLine.CrAmount = 100
        ' The line reports the budgeted 200 as its free balance. Each header must then carry a
        ' note, because every line's 375 exceeds it.
        Assert.Equal(200.0, debitLine.AccountFreeBalance)
        Assert.NotEmpty(receipt.DocHeaderNote)
        Assert.NotEmpty(journal.DocHeaderNote)
        Assert.NotEmpty(debit.DocHeaderNote)
        Assert.NotEmpty(credit.DocHeaderNote)
        Assert.NotEmpty(invoice.DocHeaderNote)
    End Sub

    <Fact>
    Public Sub ADebitNoteOrSalesInvoiceLineMadeWithoutItsVoucherTakesItsLocalAmount()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' This line has no header, so there is no voucher rate; the typed 350 against the amount
        ' of 100 must be kept as it is.
        Dim line As New tblDebtNoteD(uow) With {.CrAmount = 100}
        line.LocalCrAmount = 350
        Assert.Equal(350.0, line.LocalCrAmount)
        Dim invoiceLine As New tblSalesInvoiceD(uow) With {.CrAmount = 100}
        invoiceLine.LocalCrAmount = 350
        Assert.Equal(350.0, invoiceLine.LocalCrAmount)
    End Sub

    <Fact>
    Public Sub AComplexPaymentLinesLocalAmountEnteredBeforeItsAmountLeavesItsRate()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' The rate of 3.5 must be unchanged after a local amount of 700 is typed while the line's
        ' amount is still unset.
        Dim line As New tblComplexPaymentD(uow) With {.CurrencyRate = 3.5}
        line.LocalAmount = 700
        Assert.Equal(3.5, line.CurrencyRate)
    End Sub

    <Fact>
    Public Sub AComplexPaymentLineTakesTheArchivedRateOfItsOwnCurrency()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        Dim dollar As New tblCurrency(uow) With {.CurrencyRate = 9}
        Dim euro As New tblCurrency(uow) With {.CurrencyRate = 4}
        Dim january As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #1/1/2026#, .NewRate = 1.5}
        Dim february As New tblCurrencyRateArchive(uow) With {.tblCurrency = euro, .CurrencyDate = #2/1/2026#, .NewRate = 4.2}
        uow.CommitChanges()

        ' Same archive as in the voucher tests: the dollar line dated between the two archive
        ' entries must take 1.5.
        Dim line As New tblComplexPaymentD(uow) With {.FinancialOperationDate = #3/15/2026#}
        TestDatabase.ClosingMessageBoxes(Sub() line.tblCurrency = dollar)
        Assert.Equal(1.5, line.CurrencyRate)
    End Sub

    <Fact>
    Public Sub SegmentsChosenOnADebitNoteLineBeforeItsAccountAreTaken()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' The fund and cost centre both have CalculateFreeBalance on and are chosen while the line
        ' has no account; the cost centre must stay assigned.
        Dim line As New tblDebtNoteD(uow) With {.tblDebtNoteH = New tblDebtNoteH(uow)}
        line.tblFund = New tblFund(uow) With {.CalculateFreeBalance = True}
        line.tblCostCenter = New tblCostCenter(uow) With {.CalculateFreeBalance = True}
        Assert.NotNull(line.tblCostCenter)
    End Sub

    <Fact>
    Public Sub ADebitNotesStatusHistoryKeepsEveryRowAfterItsAuditDateIsRead()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        ' The user is loaded into this session by key, because a persistent object can only
        ' reference objects of its own session.
        Dim user As SecuritySystemUser = uow.GetObjectByKey(Of SecuritySystemUser)(db.User.Oid)
        Dim note As New tblDebtNoteH(uow)
        ' Two status rows of the same day, each with a new status definition, are linked to one
        ' debit note.
        For Each stage In {"مدخل", "مدقق"}
            Dim row As New tblDeditNoteDocStatus(uow) With {.tblDebtNoteH = note, .NewStatus = New tblConfDebitNoteStatus(uow) With {.StatusNativeName = stage}, .DateTransaction = Date.Today, .User = user}
        Next
        uow.CommitChanges()

        ' Reading AuditDate on a fresh copy must give the rows' date, and both rows must still be
        ' in the collection afterwards.
        Dim audited As tblDebtNoteH = db.NewSession().GetObjectByKey(Of tblDebtNoteH)(note.Oid)
        Assert.Equal(Date.Today, audited.AuditDate)
        Assert.Equal(2, audited.tblDeditNoteDocStatuses.Count)
    End Sub
End Class
