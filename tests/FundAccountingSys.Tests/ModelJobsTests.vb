Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Win
Imports RMISSystem.Module
Imports Xunit

''' <summary>The settings row the imports read, set in the cells of its list (the model's RMIS_Settings_ListView).</summary>
Public Class SettingsListTests
    Implements IClassFixture(Of ImportFixture)
    Private ReadOnly fixture As ImportFixture

    Public Sub New(ByVal fixture As ImportFixture)
        Me.fixture = fixture
    End Sub

    ''' <summary>Types a cell of the row as the user does (F2, the text, Enter).</summary>
    Private Shared Sub TypeCell(ByVal grid As DataGridView, ByVal column As String, ByVal text As String)
        grid.CurrentCell = grid.Rows(0).Cells(column)
        Assert.True(grid.BeginEdit(True), column & " is not edited in its cell")
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub TheCareSystemImportReadsTheDataSourceTypedInTheSettingsList()
        Dim care As String = ImportFixture.OutsideSystem(
            "create table TS_BILL_HEADER (BILL_NO NUMBER, BILL_DATE NUMBER, BILL_STATUS NUMBER, PATIENT_NO NUMBER, PAITENT_NAME VARCHAR2(100), PAYOR_NO NUMBER, PAYOR_NAME VARCHAR2(100), EVENT_NO NUMBER, BILL_TOTAL_VALUE NUMBER, PATIENT_TOTAL_VALUE NUMBER, PATIENT_TOTAL_DISCOUNT NUMBER, PAYOR_TOTAL_VALUE NUMBER, PAYOR_TOTAL_DISCOUNT NUMBER, ADMISSION_DATE NUMBER, DISCHARGE_DATE NUMBER, LAST_UPDATE_USER VARCHAR2(30), IMPORTED_FLAG NUMBER, IMPORTED_DATE NUMBER)",
            "create table TS_BILL_DETAILS (BILL_NO NUMBER, SERIAL_NO NUMBER, DEPT_NO NUMBER, SUB_DEPT_NO NUMBER, SUB_DEPT_NAME VARCHAR2(100), SERVICE_TOTAL_AMT NUMBER, SERVICE_PATIENT_AMT NUMBER, SERVICE_PATIENT_DISCOUNT NUMBER, SERVICE_PAYOR_AMT NUMBER, SERVICE_PAYOR_DISCOUNT NUMBER)",
            "insert into TS_BILL_HEADER values (2001, 20261202, 1, 601, 'Patient One', 1, null, 9101, 40, 40, 0, 0, 0, null, null, 'CARE1', null, null)",
            "insert into TS_BILL_DETAILS values (2001, 1, 10, 1, 'Room', 40, 40, 0, 0, 0)")
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim room As RMISRevenueSub = os.CreateObject(Of RMISRevenueSub)()
        room.tblRMISRevenue = ImportFixture.Revenue(os, 10, "Inpatient") : room.SerialNo = 1
        os.CreateObject(Of tblRMISDocumentsTypes)().SerialNo = 1
        ImportFixture.Cashier(os, "CARE1")
        os.CommitChanges()

        ' the row the new catalog installs, its data source, user and password typed in the list and saved
        Dim list As DevExpress.ExpressApp.ListView = fixture.ShowList(GetType(RMIS_Settings))
        Dim grid As DataGridView = CType(list.Editor.Control, DataGridView)
        TypeCell(grid, "DateSource", care)
        TypeCell(grid, "UserName", "imports")
        TypeCell(grid, "Password", "pw")
        Dim main As WinWindow = CType(fixture.App.MainWindow, WinWindow)
        main.ActionBar.ToolStrip.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Save").PerformClick()

        fixture.Navigate("RMISSystem", "OutPatientDashboard")
        fixture.Run("ImportReceiptVouchers", #12/1/2026#, #12/15/2026#)
        Assert.Equal({"2001|Patient One|40"}, fixture.Rows("select h.CareBillNo, c.NativeName, cast(h.CustomerTotalAmount as float) from tblRMISRevenueInvoiceH h join tblRMISCustomer c on c.Oid = h.tblRMISCustomer"))
    End Sub
End Class

''' <summary>FundAccountingSysModuleWin's document date check on the vouchers' detail views as the program opens them.</summary>
Public Class VoucherDateTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub AJournalVouchersDateInAMonthClosedToJournalVouchersIsRefused()
        Assert.Equal(Drawing.Color.Pink, DateInClosedMonth(Sub(voucher) Return))
    End Sub

    <Fact>
    Public Sub AJournalVouchersDateInAClosedMonthIsRefusedWhileItsTypeIsNotSet()
        Assert.Equal(Drawing.Color.Pink, DateInClosedMonth(Sub(voucher) voucher.tblJVoucherType = Nothing))
    End Sub

    ''' <summary>A new journal voucher, filled first, takes a date in November, a month closed to journal vouchers: the colour its date editor is left in after the check's one message box.</summary>
    Private Function DateInClosedMonth(ByVal fill As Action(Of tblJournalVoucherH)) As Drawing.Color
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        os.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = 11")).JournalVoucher = False
        os.CommitChanges()

        Dim window As WinWindow = fixture.NewFromList(GetType(tblJournalVoucherH))
        Dim shown As Integer = 0
        Try
            fill(CType(window.View.CurrentObject, tblJournalVoucherH))
            Dim dateEditor As DevExpress.XtraEditors.TextEdit = CType(CType(CType(window.View, DetailView).FindItem("JournalVoucheDate"), PropertyEditor).Control, DevExpress.XtraEditors.TextEdit)
            ' the message box the check shows is closed as the user's OK
            Using close As New Timer() With {.Interval = 100}
                AddHandler close.Tick, Sub()
                                           For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().DeclaringType Is GetType(MessageBox)).ToArray()
                                               shown += 1
                                               box.Close()
                                           Next
                                       End Sub
                close.Start()
                ' a quit message left by the program's first start ends the first box's loop before it
                ' shows: the user enters the date again
                For day As Integer = 1 To 10
                    dateEditor.EditValue = New Date(Date.Today.Year, 11, day)
                    If shown > 0 Then Exit For
                Next
            End Using
            Assert.Equal(1, shown)
            Return dateEditor.BackColor
        Finally
            window.Form.Close()
        End Try
    End Function
End Class

''' <summary>Statement lines entered together in their sub group's window (a nested list), saved with it.</summary>
Public Class StatementLinesTests
    <Fact>
    Public Sub BalanceSheetLinesEnteredTogetherInTheirSubGroupGetDifferentNumbers()
        Dim db As New TestDatabase()
        Dim uow As DevExpress.Xpo.UnitOfWork = db.NewSession()
        Dim group As New tblBalanceSheetSub(uow) With {.NativeName = "Current assets"}
        Dim cash As New tblBalanceSheet(uow) With {.NativeName = "Cash", .tblBalanceSheetSub = group}
        Dim banks As New tblBalanceSheet(uow) With {.NativeName = "Banks", .tblBalanceSheetSub = group}
        uow.CommitChanges()

        Assert.NotEqual(cash.SerialNo, banks.SerialNo)
    End Sub
End Class

''' <summary>Phone and fax numbers typed in a new bank account's and a new supplier's windows, then saved.</summary>
Public Class ContactNumbersTests
    Implements IClassFixture(Of MainWindowFixture)
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub APhoneOrFaxNumberOfSevenDigitsTypedInItsWindowIsSaved()
        Assert.Equal("5550100", Saved(GetType(tblBankAccount), "TelPrimary", "5550100"))
        Assert.Equal("5550101", Saved(GetType(tblBankAccount), "Fax", "5550101"))
        Assert.Equal("5550102", Saved(GetType(tblSupplier), "Fax", "5550102"))
    End Sub

    ''' <summary>The number typed in the editor of the member of a new object's window, saved: the value read back from the database.</summary>
    Private Function Saved(ByVal type As Type, ByVal member As String, ByVal number As String) As String
        Dim window As WinWindow = fixture.NewFromList(type)
        Try
            CType(CType(CType(window.View, DetailView).FindItem(member), PropertyEditor).Control, DevExpress.XtraEditors.TextEdit).EditValue = number
            Assert.True(window.Save())
            Dim key As Object = window.View.ObjectSpace.GetKeyValue(window.View.CurrentObject)
            Return CStr(CType(fixture.App.CreateObjectSpace().GetObjectByKey(type, key), DevExpress.Xpo.PersistentBase).GetMemberValue(member))
        Finally
            window.Form.Close()
        End Try
    End Function
End Class
