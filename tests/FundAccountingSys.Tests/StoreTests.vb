Imports DevExpress.Xpo
Imports Store
Imports Xunit

Public Class PurchaseVoucherTests
    <Fact>
    Public Sub TotalLeavesOutCancelledLines()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim v As New PurchaseVoucherH(uow)
        Dim kept As New PurchaseVoucherD(uow) With {.PurchaseVoucherH = v, .Quantity = 3, .UnitPrice = 100}
        Dim cancelled As New PurchaseVoucherD(uow) With {.PurchaseVoucherH = v, .Quantity = 1, .UnitPrice = 80, .Cancel = True}
        Assert.Equal(300.0, v.TotalAmount)
    End Sub
End Class
