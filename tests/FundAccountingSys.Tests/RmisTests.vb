Imports DevExpress.Xpo
Imports RMISSystem.Module
Imports Xunit

Public Class RmisRevenueTests
    <Fact>
    Public Sub SavingARevenueCopiesItsAccountsDownToItsSubRevenues()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim debit As New tblAccount(uow)
        Dim credit As New tblAccount(uow)
        Dim fund As New tblFund(uow)
        Dim revenue As New tblRMISRevenue(uow) With {.DebitAccount = debit, .tblAccount = credit, .Fund = fund}
        Dim subRevenue As New RMISRevenueSub(uow) With {.tblRMISRevenue = revenue}
        Dim subSub As New RMISRevenueSubSub(uow) With {.RMISRevenueSub = subRevenue}
        uow.CommitChanges()

        Dim saved As RMISRevenueSubSub = db.NewSession().GetObjectByKey(Of RMISRevenueSubSub)(subSub.Oid)
        Assert.Equal(debit.Oid, saved.RMISRevenueSub.DebitAccount.Oid)
        Assert.Equal(credit.Oid, saved.RMISRevenueSub.CreditAccount.Oid)
        Assert.Equal(fund.Oid, saved.RMISRevenueSub.CreditFund.Oid)
        Assert.Equal(credit.Oid, saved.CreditAccount.Oid)
        Assert.Equal(1, CInt(revenue.SaveVal))
    End Sub
End Class
