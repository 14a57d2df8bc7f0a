Imports DevExpress.Xpo
Imports BudgetingSystem
Imports Xunit

Public Class BudgetAmendmentTests
    <Fact>
    Public Sub AmendmentVouchersTakeNegativeSerialsAndTotalTheirLines()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim first As New BSBudgetAmendmentRevenueVoucherH(uow)
        uow.CommitChanges()
        Dim v As New BSBudgetAmendmentRevenueVoucherH(uow)
        Dim a As New BSBudgetAmendmentRevenueVoucherD(uow) With {.BSBudgetAmendmentRevenueVoucherH = v}
        Dim b As New BSBudgetAmendmentRevenueVoucherD(uow) With {.BSBudgetAmendmentRevenueVoucherH = v}
        a.CrAmount = 150
        b.CrAmount = 50.5

        Assert.Equal(-1, first.SerialNo)
        Assert.Equal(-2, v.SerialNo)
        Assert.Equal(200.5, v.CrTotal)
    End Sub
End Class
