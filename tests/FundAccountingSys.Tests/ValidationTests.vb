Imports DevExpress.ExpressApp.Validation
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Validation
Imports Xunit

Public Class JournalVoucherValidationTests
    <Fact>
    Public Sub AnUnbalancedJournalVoucherIsRefusedOnSaveAndSavesOnceBalanced()
        Dim db As New TestDatabase()
        Call New ValidationModule().Setup(New WinApplication())
        Dim os As XPObjectSpace = db.NewObjectSpace()
        Dim v As tblJournalVoucherH = os.CreateObject(Of tblJournalVoucherH)()
        v.tblJVoucherType = os.CreateObject(Of tblJVoucherType)()
        v.FinancialOperationDate = #3/1/2026#
        v.LocalDrTotal = 100
        v.LocalCrTotal = 60

        Dim refused As ValidationException = Assert.Throws(Of ValidationException)(Sub() os.CommitChanges())
        Assert.Contains(refused.Result.Results, Function(r) r.RuleId = "JournalVoucherAmountsEqualityRequired" AndAlso r.State = ValidationState.Invalid)
        v.LocalCrTotal = 100
        os.CommitChanges()
        Assert.False(os.IsNewObject(v))
    End Sub
End Class
