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

    <Fact>
    Public Sub ForeignCurrencyRateComesFromTheArchiveForTheOperationDate()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim dollar As New tblCurrency(uow) With {.CurrencyRate = 9}
        Dim january As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #1/1/2026#, .NewRate = 1.5}
        Dim june As New tblCurrencyRateArchive(uow) With {.tblCurrency = dollar, .CurrencyDate = #6/1/2026#, .NewRate = 2}
        uow.CommitChanges()

        Dim v As New tblPaymentH(uow)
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
        a.CrAmount = 100
        b.CrAmount = 25.5
        Assert.Equal(125.5, v.TotalAmount)
    End Sub
End Class
