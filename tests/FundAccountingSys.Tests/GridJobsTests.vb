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

    ''' <summary>A stored reading (previous 100, current 120) focused in its CURRENT_READING cell of the readings list of the main window.</summary>
    Private Function ShowReading(ByRef reading As BIS_READINGS) As GridView
        Dim os As XPObjectSpace = CType(fixture.App.CreateObjectSpace(), XPObjectSpace)
        Dim agreement As BIS_AGREEMENTS = os.CreateObject(Of BIS_AGREEMENTS)()
        agreement.BIS_CUSTOMER = os.CreateObject(Of BIS_CUSTOMER)()
        reading = os.CreateObject(Of BIS_READINGS)()
        reading.AGREEMENT_NO = agreement : reading.CUSTOMERS = agreement.BIS_CUSTOMER : reading.PREVIOUS_READING = 100 : reading.CURRENT_READING = 120 : reading.MuliplicationFactor = 1
        ' stored as they are (the agreement's other fields do not matter here)
        CType(os.Session, DevExpress.Xpo.UnitOfWork).CommitChanges()

        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = "Billing").Items.Single(Function(i) i.Id = "BILLING_READINGS_ListView"))
        Dim grid As GridView = CType(CType(main.View, ListView).Editor, GridListEditor).GridView
        Dim oid = reading.Oid
        ' the user clicks the cell
        grid.GridControl.CurrentCell = grid.GridControl.Rows(Enumerable.Range(0, grid.DataRowCount).Single(Function(h) CType(grid.GetRow(h), BIS_READINGS).Oid = oid)).Cells("CURRENT_READING")
        Return grid
    End Function

    ''' <summary>Save of the main window, the grid's error box closed without No (the user corrects the value).</summary>
    Private Function SaveClosingErrorBoxes(ByVal typing As Action) As Boolean
        Dim saved As Boolean
        TestDatabase.ClosingMessageBoxes(Sub()
                                             typing()
                                             saved = CType(fixture.App.MainWindow, WinWindow).Save()
                                         End Sub)
        Return saved
    End Function

    <Fact>
    Public Sub AReadingBelowThePreviousIsRefusedByTheReadingsListAndNotSaved()
        Dim reading As BIS_READINGS = Nothing
        Dim grid As GridView = ShowReading(reading)
        ' the user puts 95 in the cell (the previous reading is 100) and saves
        Assert.False(SaveClosingErrorBoxes(Sub() grid.SetFocusedValue(95)))
        Assert.Equal("ERROR", grid.GetColumnError(grid.Columns("CURRENT_READING")))
        Assert.Equal(120, CType(fixture.App.CreateObjectSpace(), XPObjectSpace).GetObjectByKey(Of BIS_READINGS)(reading.Oid).CURRENT_READING)
    End Sub

    <Fact>
    Public Sub AReadingBelowThePreviousTypedInItsCellAndConfirmedWithTabIsRefusedAndNotSaved()
        Dim reading As BIS_READINGS = Nothing
        Dim grid As GridView = ShowReading(reading)
        ' the user types 95 in the cell's own editor and leaves it with Tab, then saves
        Dim control As DevExpress.XtraGrid.GridControl = grid.GridControl
        control.BeginEdit(True)
        control.EditingControl.Text = "95"
        Dim tab As System.Windows.Forms.Message = System.Windows.Forms.Message.Create(control.EditingControl.Handle, &H100, New IntPtr(System.Windows.Forms.Keys.Tab), IntPtr.Zero)
        Assert.False(SaveClosingErrorBoxes(Sub() control.EditingControl.PreProcessMessage(tab)))
        Assert.Equal("ERROR", grid.GetColumnError(grid.Columns("CURRENT_READING")))
        Assert.Equal(120, CType(fixture.App.CreateObjectSpace(), XPObjectSpace).GetObjectByKey(Of BIS_READINGS)(reading.Oid).CURRENT_READING)
    End Sub
End Class
