Imports DevExpress.Xpo
Imports Assets
Imports Xunit

Public Class AssetTests
    <Fact>
    Public Sub AnAssetTakesItsAccountsFromItsSubClassificationAndDepreciatesOverItsAdjustedAge()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim expense As New tblAccount(uow)
        Dim accumulated As New tblAccount(uow)
        Dim vehicles As New assetsSubClassification(uow) With {.AccountDepreciationExpense = expense, .AccountAccumulatedDepreciation = accumulated}
        Dim car As New assetsAsset(uow) With {.DepreciationRate = 20, .DefaultAge = 1, .TotalCostOfAssetEquivalent = 13000, .SalvageValue = 1000}
        car.assetsSubClassification = vehicles

        Assert.Equal(expense.Oid, car.AccountDepreciationExpense.Oid)
        Assert.Equal(accumulated.Oid, car.AccountAccumulatedDepreciation.Oid)
        Assert.Equal(5, CInt(car.LifeSpan))
        Assert.Equal(2000.0, car.AnnualDepreciation)
    End Sub
End Class
