' Checks how billing cycles are numbered and dated. Each test creates a server-side database,
' installs the Billing assembly's schema, and saves a service type before adding cycles to it. The
' first test saves a cycle and then a second one while the first is still open. The second test
' checks how a typed cycle number behaves when the service type is chosen afterwards.
Imports DevExpress.Xpo
Imports Billing
Imports Xunit

Public Class BillingCycleTests
    <Fact>
    Public Sub ACycleOpensWithTheNextNumberAndNoSecondOpensWhileItIsOpen()
        Dim db As New TestDatabase(onServer:=True)
        db.NewSession().UpdateSchema(GetType(BIS_CYCLES).Assembly)
        Dim uow As UnitOfWork = db.NewSession()
        Dim water As New BIS_SERVICES_TYPES(uow) With {.NativeName = "Water", .INTERVAL = 1}
        uow.CommitChanges()
        Dim first As New BIS_CYCLES(uow) With {.SERVICE_TYPE = water, .FROM_DATE = #1/1/2026#, .TO_DATE = #1/31/2026#}
        uow.CommitChanges()
        Assert.Equal(1, first.CN)
        Assert.Equal("o"c, first.CSTATUS)

        Dim second As New BIS_CYCLES(uow) With {.SERVICE_TYPE = water, .FROM_DATE = #2/1/2026#, .TO_DATE = #2/28/2026#}
        ' The first cycle is still open, so committing a second cycle for the same service type is
        ' expected to throw.
        Assert.ThrowsAny(Of Exception)(Sub() uow.CommitChanges())
    End Sub

    <Fact>
    Public Sub TheCycleAfterNovemberWithAnIntervalOfTwoMonthsIsJanuaryOfTheNextYear()
        Dim db As New TestDatabase(onServer:=True)
        db.NewSession().UpdateSchema(GetType(BIS_CYCLES).Assembly)
        Dim uow As UnitOfWork = db.NewSession()
        Dim gas As New BIS_SERVICES_TYPES(uow) With {.NativeName = "Gas", .INTERVAL = 2}
        uow.CommitChanges()
        Dim november As New BIS_CYCLES(uow) With {.SERVICE_TYPE = gas}
        ' The November cycle spans the two months of the interval. Today's year is used, so the
        ' test data moves with the current date.
        november.CYCLE_NO = "11/" & Today.Year : november.FROM_DATE = New Date(Today.Year, 11, 1) : november.TO_DATE = New Date(Today.Year, 12, 31)
        uow.CommitChanges()
        Dim following As New BIS_CYCLES(uow)
        following.CYCLE_NO = "01/" & Today.Year + 1 ' typed before its service type
        following.SERVICE_TYPE = gas
        ' The number typed before the service type is expected to survive the service type's
        ' assignment.
        Assert.Equal("01/" & Today.Year + 1, following.CYCLE_NO)
    End Sub
End Class
