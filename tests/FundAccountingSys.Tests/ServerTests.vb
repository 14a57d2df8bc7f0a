Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports Xunit

''' <summary>The core's own SQL and objects against the SQL Server stand-in.</summary>
Public Class ServerTests
    <Fact>
    Public Sub ServerTimeReadsTheServersClock()
        Dim db As New TestDatabase(onServer:=True)
        Dim t As Date = ServerTime.ServerDateTime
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
        Assert.Equal(-1, CInt(again.SerialNo))
        Assert.Equal(db.User.Oid, again.CRUser.Oid)
    End Sub
End Class
