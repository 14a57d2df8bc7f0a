' Runs every SQL script from the scripts folder against a server-side catalog, writes ledger rows,
' assets and fuel lines through XPO, and then reads the check views through XPCollections of their
' read-only classes, whose Key members carry the view's columns. The second test fills the receipt
' voucher report procedure through its typed DataSet TableAdapter. The RmisBooks helper supplies
' the database and the keys of a customer and a revenue that already exist. Each test asserts both
' which rows come back and the figures computed in them.
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports RMISSystem.Module
Imports Xunit

''' <summary>
''' The database views behind the check lists (read by their XPLiteObject classes) and the
''' hospital receipt voucher report's procedure, on a catalog of the SQL Server stand-in with the
''' scripts the parts' updaters run.
''' </summary>
Public Class CheckViewsTests
    <Fact>
    Public Sub TheCheckListsListTheVouchersAndFuelLinesTheyCheck()
        ' The scripts are run in the order Directory.GetFiles returns them, each file sent as one
        ' batch on the same session before any data is written.
        Dim db As New TestDatabase(onServer:=True)
        Dim uow As UnitOfWork = db.NewSession()
        For Each script As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "scripts", "FundAccountingSys"), "*.sql")
            uow.ExecuteNonQuery(IO.File.ReadAllText(script))
        Next
        ' Only salaries gets an account type with ActivityField set, so debits on salaries need an
        ' activity, while cash has no type at all.
        Dim needsActivity As New tblAccountType(uow) With {.ActivityField = True}
        Dim salaries As New tblAccount(uow) With {.NativeName = "Salaries", .tblAccountType = needsActivity}
        Dim cash As New tblAccount(uow) With {.NativeName = "Cash"}
        Dim activity As New tblActivity(uow)
        Dim kind As New tblJVoucherType(uow) With {.NativeName = "Accrual"}
        ' voucher 1 balanced, with its activity; voucher 2 debits 100 without one and credits 60
        For Each line In {(1L, "D"c, 100.0, activity), (1L, "C"c, 100.0, Nothing), (2L, "D"c, 100.0, Nothing), (2L, "C"c, 60.0, Nothing)}
            ' Debits go to salaries and credits to cash. Voucher 2's debit therefore lacks the
            ' activity its account requires, and its sides differ by 100 - 60 = 40.
            Dim posted As New tblDataBaseDetail(uow) With {.SerialNo = line.Item1, .VoucherName = "Journal Voucher", .TransactionType = line.Item2,
                .Amount = line.Item3, .localAmount = line.Item3, .AccountID = If(line.Item2 = "D"c, salaries, cash), .ActivityID = line.Item4, .JVoucherType = kind}
        Next
        Dim truck As New tblAsset(uow) With {.SerialNo = 501, .AssetNativeName = "Truck"}
        Dim fuel As New FuelConsumption(uow) With {.Car = truck}
        ' The two fills are recorded at odometer counters 10000 and 10400, with 50 and 40 litres.
        For Each fill In {(10000L, 50.0), (10400L, 40.0)}
            Dim line As New FuelConsumptionD(uow) With {.FuelConsumption = fuel, .LineDate = Date.Today, .Counter = fill.Item1, .Quantity = fill.Item2}
        Next
        uow.CommitChanges()

        ' Assert.Single shows that voucher 1, which balances, is absent from the view. Voucher 2's
        ' row carries the 40 difference and its voucher type's name.
        Dim unbalanced As UnBalanceTest = Assert.Single(New XPCollection(Of UnBalanceTest)(db.NewSession()).Cast(Of UnBalanceTest)())
        Assert.Equal(2L, unbalanced.Key.SerialNo)
        Assert.Equal(40.0, unbalanced.Key.LocalAmount)
        Assert.Equal("Accrual", unbalanced.Key.JVoucherType.NativeName)
        ' Only voucher 2 appears as missing an activity, because voucher 1's salaries debit has
        ' one and the cash lines need none.
        Assert.Equal(2L, Assert.Single(New XPCollection(Of ActivityIsRequieredTest)(db.NewSession()).Cast(Of ActivityIsRequieredTest)()).Key.SerialNo)
        ' the second fill ran 400 km on 40 litres
        Dim rates = New XPCollection(Of FuelConsumptioRate)(db.NewSession()).Cast(Of FuelConsumptioRate)().OrderBy(Function(r) r.Key.endKm).ToList()
        ' Both fills give a rate row. Ordering by endKm puts the second fill second: it starts at
        ' 10000 and covers 10400 - 10000 = 400 km on 40 litres, which is 10.
        Assert.Equal(2, rates.Count)
        Assert.Equal(10000.0, rates(1).Key.startKm)
        Assert.Equal(10.0, rates(1).Key.AverageRate)
    End Sub

    <Fact>
    Public Sub TheHospitalReceiptVoucherReportListsTheNotesTheVoucherPays()
        Dim books As New RmisBooks()
        Dim uow As UnitOfWork = books.Db.NewSession()
        Dim patient As New tblRMISCustomer(uow) With {.NativeName = "Patient"}
        ' The voucher's customer is the existing customer from RmisBooks, not the patient created
        ' above, which is stored only as the note's patient name.
        Dim voucher As New RMISReceiptVoucherH(uow) With {.Customer = uow.GetObjectByKey(Of tblRMISCustomer)(books.Customer)}
        Dim dollar As New tblCurrency(uow) With {.NativeName = "USD", .CurrencyRate = 3.5}
        ' The figures are chosen to be told apart in the report: a total of 100, a revenue value
        ' of 120, 80 to be paid, and a rate of 3.5.
        Dim debt As New RMISDBDetail(uow) With {.CustomerName = voucher.Customer, .RevenueName = uow.GetObjectByKey(Of tblRMISRevenue)(books.Revenue), .tblCurrency = dollar,
            .CurrencyRate = 3.5, .TotalAmount = 100, .RevenueTotalValue = 120, .AmountToPaid = 80, .TransactionType = "D"c, .NoteNo = 31, .DocumentName = "Revenue Invoice",
            .CAREBILLNO = 4411, .PATIENT_NAME = patient}
        ' Adding the note to the voucher's collection is what links it to this receipt, and the
        ' report selects notes by that link.
        voucher.RMISDBDetails.Add(debt)
        uow.CommitChanges()

        Dim data As New RVCDataSet()
        ' The procedure takes the receipt number as an integer, so the voucher's serial is
        ' narrowed with CInt.
        Call New RVCDataSetTableAdapters.RMISReceiptVoucherReportSPCTableAdapter().Fill(data.RMISReceiptVoucherReportSPC, CInt(voucher.SerialNo))
        Dim row As RVCDataSet.RMISReceiptVoucherReportSPCRow = Assert.Single(data.RMISReceiptVoucherReportSPC.Rows.Cast(Of RVCDataSet.RMISReceiptVoucherReportSPCRow)())
        Assert.Equal("Water", row.RevenueName)
        ' The report's TotalAmount is the 80 still to be paid, not the note's 100, and its local
        ' amount is 80 × 3.5 = 280.
        Assert.Equal(80.0, row.TotalAmount)
        Assert.Equal(280.0, row.localTotalAmount)
        Assert.Equal(120.0, row.RevenueTotalAmount)
        Assert.Equal("Patient", row.PatientName)
        Assert.Equal(CInt(voucher.SerialNo), row.ReceiptNo)
    End Sub
End Class
