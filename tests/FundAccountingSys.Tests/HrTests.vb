Imports DevExpress.Xpo
Imports HR
Imports Xunit

Public Class HrLoanTests
    <Fact>
    Public Sub PaymentsAreCappedAtTheRemainderAndTheLoanIsPaidWhenTheyReachIt()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim loan As New EmployeeLoanH(uow) With {.LoanAmount = 1000}
        uow.CommitChanges()
        Dim first As New EmployeeLoanD(uow) With {.EmployeeLoanH = loan}
        first.PayAmount = 600
        Assert.Equal(600.0, loan.TotalPayments)
        Assert.False(loan.Paid)

        Dim second As New EmployeeLoanD(uow) With {.EmployeeLoanH = loan}
        second.PayAmount = 700
        Assert.Equal(400.0, second.PayAmount)
        Assert.Equal(1000.0, loan.TotalPayments)
        Assert.True(loan.Paid)
    End Sub
End Class
