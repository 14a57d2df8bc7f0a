Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports Xunit

Public Class PaymentVoucherTests
    <Fact>
    Public Sub NewVoucherTakesNextNegativeSerialCreatorAndDefaultCurrency()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim dinar As New tblCurrency(uow) With {.isDefault = True, .CurrencyRate = 1}
        Dim first As New tblPaymentH(uow)
        uow.CommitChanges()

        Dim second As New tblPaymentH(uow)
        Assert.Equal(-1, CInt(first.SerialNo))
        Assert.Equal(-2, CInt(second.SerialNo))
        Assert.Equal(db.User.Oid, second.CRUser.Oid)
        Assert.Equal(dinar.Oid, second.tblCurrency.Oid)
    End Sub
End Class
