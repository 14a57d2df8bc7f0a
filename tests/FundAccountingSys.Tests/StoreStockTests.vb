' Checks the store's stock and purchase invoice totals once they are saved. Each test builds and
' saves documents in one object space from the shared fixture. It then reads the results through a
' fresh object space, so it sees what the database holds rather than the objects it changed. Entry
' vouchers are approved through their own window's action, one window at a time, before the stock
' is read.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports Store
Imports Xunit

''' <summary>The store's stock and purchase invoice totals, through the triggers the store's updater installs.</summary>
Public Class StoreStockTests
    Implements IClassFixture(Of StoreFixture)
    Private ReadOnly fixture As StoreFixture

    Public Sub New(ByVal fixture As StoreFixture)
        Me.fixture = fixture
    End Sub

    Private Function NewSpace() As XPObjectSpace
        Return CType(fixture.App.CreateObjectSpace(), XPObjectSpace)
    End Function

    <Fact>
    Public Sub TwoConfirmedEntryVouchersRaiseTheStockAndAnIssueVoucherLowersIt()
        Dim os As XPObjectSpace = NewSpace()
        Dim room As StoreRoom = os.CreateObject(Of StoreRoom)()
        Dim item As ItemH = os.CreateObject(Of ItemH)()
        item.NativeName = "Stock pen" : item.UnitPrice = 10
        Dim row As ItemD = os.CreateObject(Of ItemD)()
        row.ItemH = item : row.StoreRoom = room
        Dim entries As New List(Of EntryVoucherH)
        ' The quantities 5 and 3 go on two separate vouchers, so the expected stock of 8 needs
        ' both approvals to count.
        For Each quantity As Double In {5, 3}
            Dim entry As EntryVoucherH = os.CreateObject(Of EntryVoucherH)()
            entry.StoreRoom = room
            Dim line As EntryVoucherD = os.CreateObject(Of EntryVoucherD)()
            line.EntryVoucherH = entry : line.Item = item : line.Quantity = quantity
            entries.Add(entry)
        Next
        os.CommitChanges()
        For Each entry As EntryVoucherH In entries
            ' the Entry Voucher Action on the voucher's window, as its tool bar offers it
            Dim space As XPObjectSpace = NewSpace()
            Dim view As DetailView = fixture.App.CreateDetailView(space, space.GetObject(entry))
            fixture.App.ShowViewStrategy.ShowView(New ShowViewParameters(view) With {.TargetWindow = TargetWindow.NewWindow}, New ShowViewSource(fixture.App.MainWindow, Nothing))
            ' The window that ShowView just opened is taken as the last one in the application's
            ' window list.
            Dim window As WinWindow = fixture.App.Windows.Last()
            Try
                CType(window.VisibleActions().Single(Function(a) a.Id = "EntryVoucherAction"), SimpleAction).DoExecute()
            Finally
                ' Closing in Finally keeps a failed action from leaving a window open for later
                ' tests that share this fixture's application.
                window.Form.Close()
            End Try
        Next
        Assert.Equal(8.0, NewSpace().GetObject(item).CurrentQuantity)
        Dim issue As ShippedVoucherH = os.CreateObject(Of ShippedVoucherH)()
        issue.StoreRoom = room
        Dim issued As ShippedVoucherD = os.CreateObject(Of ShippedVoucherD)()
        issued.ShippedVoucherH = issue : issued.Item = item : issued.Quantity = 2
        ' The issue voucher is only saved and no action is run, yet the stock is expected to fall
        ' from 8 to 6, both on the item and on its row in the room.
        os.CommitChanges()
        Assert.Equal({6.0, 6.0}, {NewSpace().GetObject(item).CurrentQuantity, NewSpace().GetObject(row).Balance})
    End Sub

    <Fact>
    Public Sub APurchaseInvoiceLinesDiscountIsTakenFromItsSavedTotal()
        Dim os As XPObjectSpace = NewSpace()
        Dim invoice As PurchaseInvoiceH = os.CreateObject(Of PurchaseInvoiceH)()
        invoice.DiscountRatio = 5
        Dim line As PurchaseInvoiceD = os.CreateObject(Of PurchaseInvoiceD)()
        ' Before it is reopened, the line is 10 × 12 = 120 with no line discount.
        line.PurchaseInvoiceH = invoice : line.Quantity = 10 : line.UnitPrice = 12
        os.CommitChanges()
        ' the invoice opened again: a 10% discount on the line, then the invoice's 5%
        Dim space As XPObjectSpace = NewSpace()
        space.GetObject(line).DiscountRatio = 10
        space.CommitChanges()
        Dim saved As PurchaseInvoiceD = NewSpace().GetObject(line)
        ' 120 less the line's 10% is 108, and 108 less the invoice's 5% is 102.6; rounding to two
        ' places absorbs floating-point error.
        Assert.Equal({120.0, 102.6}, {saved.TotalPrice, Math.Round(saved.TotalAfterDiscount, 2)})
        ' With a single line, the invoice's own totals equal the line's.
        Assert.Equal({120.0, 102.6}, {saved.PurchaseInvoiceH.TotalPrice, Math.Round(saved.PurchaseInvoiceH.TotalAfterDiscount, 2)})
    End Sub
End Class
