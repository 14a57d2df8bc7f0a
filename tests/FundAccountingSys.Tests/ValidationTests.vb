' Tests three checks the program makes before or while saving: a journal voucher's debit and
' credit balance, a loading voucher's date in a month closed to loading vouchers, and a cash
' receipt line with no cheque details. The voucher and receipt tests each build their own
' TestDatabase and set up ValidationModule on a fresh WinApplication before committing through an
' XPObjectSpace. The loading voucher test shares a MainWindowFixture, edits month rows through its
' application and drives a detail view's date editor.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Validation
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Validation
Imports Xunit

Public Class JournalVoucherValidationTests
    <Fact>
    Public Sub AnUnbalancedJournalVoucherIsRefusedOnSaveAndSavesOnceBalanced()
        Dim db As New TestDatabase()
        ' Setting up the validation module makes CommitChanges check the rules and throw
        ' ValidationException when one fails.
        Call New ValidationModule().Setup(New WinApplication())
        Dim os As XPObjectSpace = db.NewObjectSpace()
        Dim v As tblJournalVoucherH = os.CreateObject(Of tblJournalVoucherH)()
        v.tblJVoucherType = os.CreateObject(Of tblJVoucherType)()
        v.FinancialOperationDate = #3/1/2026#
        ' Debit 100 against credit 60 leaves a difference of 40, which the equality rule rejects.
        v.LocalDrTotal = 100
        v.LocalCrTotal = 60

        Dim refused As ValidationException = Assert.Throws(Of ValidationException)(Sub() os.CommitChanges())
        Assert.Contains(refused.Result.Results, Function(r) r.RuleId = "JournalVoucherAmountsEqualityRequired" AndAlso r.State = ValidationState.Invalid)
        ' With 100 on both sides, the same object space commits, and IsNewObject turning false
        ' shows the row was saved.
        v.LocalCrTotal = 100
        os.CommitChanges()
        Assert.False(os.IsNewObject(v))
    End Sub
End Class

''' <summary>FundAccountingSysModuleWin's document date check on the loading vouchers' detail view as the program opens it.</summary>
Public Class LoadingVoucherDateTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ALoadingVouchersDateInAMonthClosedToLoadingVouchersIsRefused()
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        ' Clears the loading voucher flag of the month with MonthOrder 11 and commits it before
        ' the view opens, so the date check sees November as closed.
        os.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = 11")).LoadingVoucher = False
        os.CommitChanges()

        Dim window As WinWindow = fixture.NewFromList(GetType(Store.tblLoadingVoucherH))
        Try
            Dim dateEditor As DevExpress.XtraEditors.TextEdit = CType(CType(CType(window.View, DetailView).FindItem("LoadingVoucherDate"), PropertyEditor).Control, DevExpress.XtraEditors.TextEdit)
            ' November 2 of the current year falls in that month, and any message box the check
            ' shows is closed so the test does not block.
            TestDatabase.ClosingMessageBoxes(Sub() dateEditor.EditValue = New Date(Date.Today.Year, 11, 2))
            Assert.Equal(Drawing.Color.Pink, dateEditor.BackColor)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the window open in the
            ' shared fixture.
            window.Form.Close()
        End Try
    End Sub
End Class

''' <summary>Receipt lines as the receipt's detail view fills them, on an installed catalog.</summary>
Public Class ReceiptLineTests
    <Fact>
    Public Sub ACashLineIsSavedWithNoChequeOrTransferDateBankOrBranch()
        ' An installed catalog provides the rows that the payment method lookup by SerialNo 0 and
        ' the default currency lookup rely on.
        Dim db As New TestDatabase(installed:=True)
        Call New ValidationModule().Setup(New WinApplication())
        Dim os As XPObjectSpace = db.NewObjectSpace()
        Dim cash As tblAccount = os.CreateObject(Of tblAccount)()
        cash.NativeName = "Cash"
        Dim fund As tblFund = os.CreateObject(Of tblFund)()
        fund.NativeName = "Fund"
        Dim receipt As tblReceiptH = os.CreateObject(Of tblReceiptH)()
        receipt.tblSupplier = os.CreateObject(Of tblSupplier)() : receipt.tblAccount = cash : receipt.tblFund = fund
        Dim line As tblReceiptD = os.CreateObject(Of tblReceiptD)()
        line.tblReceiptH = receipt
        line.tblPaymentMethod = os.FindObject(Of tblPaymentMethod)(CriteriaOperator.Parse("SerialNo = 0"))
        line.tblAccount = cash
        ' No cheque number, transfer date, bank or branch is set on this line.
        line.tblAccountRef = fund
        line.tblFund = fund
        line.tblCurrency = os.FindObject(Of tblCurrency)(CriteriaOperator.Parse("isDefault = True"))
        line.DrAmount = 25
        os.CommitChanges()
        Assert.False(os.IsNewObject(line))
        Assert.Equal("Cash", line.AccountName)
    End Sub
End Class
