' Exercise core persistence against a TestDatabase: the server clock, reading a payment voucher
' back, the raw-SQL manual-number check, and the serial numbers and totals of transport vouchers.
' Reads go through a fresh session from NewSession, so values come back from the database rather
' than from the session that saved them.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports Xunit

''' <summary>The core's own SQL and objects against the SQL Server stand-in.</summary>
Public Class ServerTests
    <Fact>
    Public Sub ServerTimeReadsTheServersClock()
        Dim db As New TestDatabase(onServer:=True)
        Dim t As Date = ServerTime.ServerDateTime
        ' A five-minute window either side of the local clock allows for skew between this machine
        ' and the server.
        Assert.InRange(t, Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5))
    End Sub

    <Fact>
    Public Sub VoucherSavedOnTheServerReadsBackInANewSession()
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        Dim v As New tblPaymentH(uow) With {.ManualRef = "M-17"}
        uow.CommitChanges()

        Dim again As tblPaymentH = db.NewSession().GetObjectByKey(Of tblPaymentH)(v.Oid)
        Assert.Equal("M-17", again.ManualRef)
        ' A first voucher saved on a fresh database gets serial number -1.
        Assert.Equal(-1, CInt(again.SerialNo))
        Assert.Equal(db.User.Oid, again.CRUser.Oid)
    End Sub
End Class

Public Class TransportVoucherServerTests
    <Fact>
    Public Sub ManualNumberUsedInAnotherVoucherOfThePeriodIsCountedByRawSql()
        Dim db As New TestDatabase(installed:=True)
        Dim uow As UnitOfWork = db.NewSession()
        Dim landfill As New tblSector(uow)
        uow.CommitChanges()
        Dim other As New TransportVoucherH(uow) With {.Period = 2026}
        Dim line As New TransportVoucherD(uow) With {.TransportVoucherH = other, .ManualVoucherNO = 77, .LandFill = landfill}
        Dim current As New TransportVoucherH(uow) With {.Period = 2026}
        uow.CommitChanges()

        Dim check As New UniqueVoucherManualNo()
        ' Evaluate counts other vouchers of the period that have the same manual number and
        ' landfill, leaving out the voucher whose Oid is passed. So 77 counts once for current, 78
        ' counts nothing, and 77 counts nothing for other itself.
        Assert.Equal(1, CInt(check.Evaluate("77", landfill, current.Oid.ToString(), 2026)))
        Assert.Equal(0, CInt(check.Evaluate("78", landfill, current.Oid.ToString(), 2026)))
        Assert.Equal(0, CInt(check.Evaluate("77", landfill, other.Oid.ToString(), 2026)))
    End Sub
End Class

Public Class TransportVoucherSerialTests
    <Fact>
    Public Sub TwoVouchersOpenedTogetherThenSavedLeaveTheNextVoucherANumberOfItsOwn()
        Dim db As New TestDatabase()
        Dim first As UnitOfWork = db.NewSession()
        Dim a As New TransportVoucherH(first)
        first.CommitChanges()
        Dim one As UnitOfWork = db.NewSession(), other As UnitOfWork = db.NewSession()
        Dim b As New TransportVoucherH(one)
        Dim c As New TransportVoucherH(other)
        one.CommitChanges()
        other.CommitChanges()
        Dim later As UnitOfWork = db.NewSession()
        Dim d As New TransportVoucherH(later)
        later.CommitChanges()
        ' Sessions opened together still get distinct consecutive numbers, -2 and -3 in commit
        ' order, so d gets -4 rather than repeating one of them.
        Assert.Equal({-1L, -2L, -3L, -4L}, {a.SerialNo, b.SerialNo, c.SerialNo, d.SerialNo})
    End Sub
End Class

Public Class TransportVoucherTotalTests
    <Fact>
    Public Sub TheHeaderTotalIsThePersistentAliasSumOfItsStoredLines()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim v As New TransportVoucherH(uow)
        Dim a As New TransportVoucherD(uow) With {.TransportVoucherH = v, .Quantity = 2, .Price = 20}
        Dim b As New TransportVoucherD(uow) With {.TransportVoucherH = v, .Quantity = 3, .Price = 20}
        uow.CommitChanges()
        ' 2×20 + 3×20 = 100 and 2 + 3 = 5.
        Assert.Equal(100.0, v.TotalAmount)
        Assert.Equal(5.0, v.TotalQuantity)
    End Sub
End Class
