Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports Xunit

''' <summary>The ORM's deletion and optimistic locking, under the parts' business objects.</summary>
Public Class OrmJobsTests
    <Fact>
    Public Sub DeletingAJournalVoucherWithTwoLinesDeletesIt()
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        Dim jv As New tblJournalVoucherH(uow) With {.Description = "To delete"}
        For Each side In {tblJournalVoucherD.TransType.Debit, tblJournalVoucherD.TransType.Credit}
            Dim l As New tblJournalVoucherD(uow) With {.tblJournalVoucherH = jv, .tblAccount = New tblAccount(uow), .tblFund = New tblFund(uow), .CurrencyRate = 1, .transactionType = side}
            l.Amount = 100
        Next
        uow.CommitChanges()

        Dim os As XPObjectSpace = db.NewObjectSpace()
        os.Delete(os.GetObjectByKey(Of tblJournalVoucherH)(jv.Oid))
        os.CommitChanges()

        Assert.Null(db.NewSession().GetObjectByKey(Of tblJournalVoucherH)(jv.Oid))
    End Sub
End Class
