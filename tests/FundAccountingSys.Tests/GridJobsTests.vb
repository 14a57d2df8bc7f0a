Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraGrid.Views.Grid
Imports Billing
Imports Xunit

''' <summary>The grids of the main window as Billing's controllers hook them.</summary>
Public Class GridJobsTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub AReadingBelowThePreviousIsRefusedByTheReadingsListAndNotSaved()
        Dim os As XPObjectSpace = CType(fixture.App.CreateObjectSpace(), XPObjectSpace)
        Dim agreement As BIS_AGREEMENTS = os.CreateObject(Of BIS_AGREEMENTS)()
        agreement.BIS_CUSTOMER = os.CreateObject(Of BIS_CUSTOMER)()
        Dim reading As BIS_READINGS = os.CreateObject(Of BIS_READINGS)()
        reading.AGREEMENT_NO = agreement : reading.CUSTOMERS = agreement.BIS_CUSTOMER : reading.PREVIOUS_READING = 100 : reading.MuliplicationFactor = 1
        ' stored as they are (the agreement's other fields do not matter here)
        CType(os.Session, DevExpress.Xpo.UnitOfWork).CommitChanges()

        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "Billing").Items.Single(Function(i) i.Id = "BILLING_READINGS_ListView"))
        Dim grid As GridView = CType(CType(main.View, ListView).Editor, GridListEditor).GridView
        ' the user types 95 in the reading's CURRENT_READING cell (the previous reading is 100) and saves
        grid.FocusedRowHandle = Enumerable.Range(0, grid.DataRowCount).Single(Function(h) CType(grid.GetRow(h), BIS_READINGS).Oid = reading.Oid)
        grid.FocusedColumn = grid.Columns("CURRENT_READING")
        grid.SetFocusedValue(95)
        Dim saved As Boolean
        Using close As New System.Windows.Forms.Timer() With {.Interval = 100}
            ' the grid's error box is closed without No: the user corrects the value
            AddHandler close.Tick, Sub()
                                       For Each box As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().Where(Function(f) f.Visible AndAlso f.GetType().DeclaringType Is GetType(System.Windows.Forms.MessageBox)).ToArray()
                                           box.Close()
                                       Next
                                   End Sub
            close.Start()
            saved = main.Save()
        End Using
        Assert.False(saved)
        Assert.Equal("ERROR", grid.GetColumnError(grid.Columns("CURRENT_READING")))
        Assert.Equal(0, CType(fixture.App.CreateObjectSpace(), XPObjectSpace).GetObjectByKey(Of BIS_READINGS)(reading.Oid).CURRENT_READING)
    End Sub
End Class
