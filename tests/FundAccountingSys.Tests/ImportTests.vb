' Drives the RMIS import actions end to end through the WinForms main window. ImportFixture
' extends MainWindowFixture: its constructor runs the RMIS updater and commits. OutsideSystem and
' OutsideRows write and read throwaway SQLite files, which Settings points the RMIS_Settings row
' at, and Rows reads the catalog back as pipe-joined text. Each test seeds its objects in an
' object space, commits, navigates to a view and calls Run. Run clicks the action while timers
' answer the date dialog and close message boxes. The test then checks the results both in the
' catalog and in the outside file.
Imports System.Data.Common
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports Billing
Imports RMISSystem.Module
Imports Xunit

''' <summary>
''' The program on a new catalog with RMIS's SQL objects as its updater installs them from the
''' program's folder, and the outside systems the imports read: database files of the care system
''' and of the prepaid system that a test makes (the Oracle stand-in's files), which the
''' RMIS_Settings row names as its data source.
''' </summary>
Public Class ImportFixture
    Inherits MainWindowFixture

    Public Sub New()
        ' The current directory is saved and switched to the base directory while the updater
        ' runs, because relative paths the updater opens resolve against it.
        Dim folder As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Try
            Dim os As XPObjectSpace = CType(App.CreateObjectSpace(), XPObjectSpace)
            Call New RMISSystem.Module.Updater(os, New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
            os.CommitChanges()
        Finally
            ' Restored in Finally, so a throwing updater does not leave later tests running in
            ' another directory.
            Environment.CurrentDirectory = folder
        End Try
    End Sub

    ''' <summary>A new database file of an outside system holding what the statements make.</summary>
    Public Shared Function OutsideSystem(ByVal ParamArray statements As String()) As String
        ' The GUID makes every call's file new, so no two tests share an outside database; the
        ' files are not deleted afterwards.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "outside" & Guid.NewGuid().ToString("N") & ".db")
        ' The provider is found by its invariant name, so "Mono.Data.Sqlite" must be registered
        ' with DbProviderFactories, or GetFactory throws.
        Using connection As DbConnection = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            connection.ConnectionString = "Data Source=" & file
            connection.Open()
            ' Statements run in the given order, one command each and with no transaction, so a
            ' failing statement throws after the earlier ones are already applied.
            For Each statement As String In statements
                Using command As DbCommand = connection.CreateCommand()
                    command.CommandText = statement
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
        Return file
    End Function

    ''' <summary>The rows of a query on an outside system's file, as text.</summary>
    Public Shared Function OutsideRows(ByVal file As String, ByVal sql As String) As String()
        Dim rows As New List(Of String)
        Using connection As DbConnection = DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()
            connection.ConnectionString = "Data Source=" & file
            connection.Open()
            Using command As DbCommand = connection.CreateCommand()
                command.CommandText = sql
                Using reader As DbDataReader = command.ExecuteReader()
                    While reader.Read()
                        ' Each row becomes its columns joined by "|" in the invariant culture. A
                        ' DBNull converts to an empty string, which is why bill 1004's unset flag
                        ' and date read as "1004||".
                        rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) Convert.ToString(reader.GetValue(i), Globalization.CultureInfo.InvariantCulture))))
                    End While
                End Using
            End Using
        End Using
        Return rows.ToArray()
    End Function

    ''' <summary>The rows of a query on the program's catalog, as text.</summary>
    Public Function Rows(ByVal sql As String) As String()
        ' Only the first result set is read, with a new object space each call, and values are
        ' turned to text the same way as in OutsideRows, so null columns also come out empty (as
        ' in "501|||1").
        Return CType(App.CreateObjectSpace(), XPObjectSpace).Session.ExecuteQuery(sql).ResultSet(0).Rows.Select(Function(r) String.Join("|", r.Values.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToArray()
    End Function

    ''' <summary>The view of a navigation item of a group in the main window.</summary>
    Public Sub Navigate(ByVal group As String, ByVal itemId As String)
        Dim main As WinWindow = CType(App.MainWindow, WinWindow)
        Dim nav As ShowNavigationItemController = main.GetController(Of ShowNavigationItemController)()
        ' Single throws when the group or item id is missing or appears twice, so a renamed
        ' navigation item fails here rather than in a later assertion.
        main.ShowNavigationItem(nav.ShowNavigationItemAction.Items.Single(Function(g) g.Id = group).Items.Single(Function(i) i.Id = itemId))
    End Sub

    ''' <summary>
    ''' Runs an action of the main window's view as a click on it does: the import's date dialog is
    ''' given the dates and its OK button pressed, and each message box is closed as the user's OK.
    ''' </summary>
    Public Sub Run(ByVal actionId As String, Optional ByVal fromDate As Date = Nothing, Optional ByVal toDate As Date = Nothing)
        Dim main As WinWindow = CType(App.MainWindow, WinWindow)
        ' Every controller of the main window is asked for the id, and OfType keeps only a
        ' SimpleAction; First takes the first of these in controller order.
        Dim action As SimpleAction = main.Controllers.Select(Function(c) c.Actions(actionId)).OfType(Of SimpleAction)().First()
        Dim dialog As Form = Nothing
        ' one timer answers the date dialog (the import then runs in its tick), the other closes
        ' the message boxes meanwhile: a timer does not tick again inside its own tick
        Using answer As New Timer() With {.Interval = 100}, close As New Timer() With {.Interval = 100}
            AddHandler answer.Tick, Sub()
                                        ' The date dialog is recognised as the visible modal form
                                        ' holding exactly two DateTimePickers.
                                        Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.Controls.OfType(Of DateTimePicker)().Count() = 2)
                                        ' Once a dialog has been recorded, later ticks do nothing,
                                        ' so a Run answers the date dialog only once.
                                        If box Is Nothing OrElse dialog IsNot Nothing Then Return
                                        dialog = box
                                        ' The pickers are ordered by Top, so the upper one gets
                                        ' fromDate and the lower one toDate.
                                        Dim pickers As DateTimePicker() = box.Controls.OfType(Of DateTimePicker)().OrderBy(Function(p) p.Top).ToArray()
                                        pickers(0).Value = fromDate
                                        pickers(1).Value = toDate
                                        ' The OK button is matched by its exact caption; a changed
                                        ' caption makes First throw inside the tick.
                                        box.Controls.OfType(Of Button)().First(Function(b) b.Text = "موافق").PerformClick()
                                    End Sub
            AddHandler close.Tick, Sub()
                                       ' ToArray takes a snapshot before closing, since Close
                                       ' changes Application.OpenForms during the loop; every
                                       ' visible modal form without a picker counts as a message
                                       ' box.
                                       For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.Controls.OfType(Of DateTimePicker)().Any()).ToArray()
                                           box.Close()
                                       Next
                                   End Sub
            answer.Start()
            close.Start()
            ' each quit message left by the applications of earlier tests ends the next dialog's
            ' loop before it is answered: the user opens it again
            For tries As Integer = 1 To 100
                action.DoExecute()
                ' The loop stops once the dialog was answered, or at once when no fromDate was
                ' given, as for AcceptImportedData and CancelImport. After 100 unanswered tries
                ' Run returns quietly, and the test's own assertions then fail.
                If dialog IsNot Nothing OrElse fromDate = Nothing Then Exit For
            Next
            ' the dialog the program closed, disposed as the framework's forms are
            If dialog IsNot Nothing Then dialog.Dispose()
        End Using
    End Sub

    ''' <summary>The first RMIS_Settings row pointed at an outside system's file.</summary>
    Public Function Settings(ByVal os As IObjectSpace, ByVal file As String) As RMIS_Settings
        ' First throws when the updater made no RMIS_Settings row. Nothing is committed here: the
        ' caller commits the row with its own objects.
        Dim row As RMIS_Settings = os.GetObjects(Of RMIS_Settings)().First()
        ' DateSource holds the path of the outside file, with the fixed user name and password the
        ' tests use.
        row.DateSource = file : row.UserName = "imports" : row.Password = "pw"
        Return row
    End Function

    ''' <summary>A revenue numbered as the outside system numbers it.</summary>
    Public Shared Function Revenue(ByVal os As IObjectSpace, ByVal serial As Long, ByVal name As String) As tblRMISRevenue
        Dim r As tblRMISRevenue = os.CreateObject(Of tblRMISRevenue)()
        ' SerialNo is the number the outside rows refer to: 10 matches the care bills' DEPT_NO,
        ' and 20 and 21 are the electricity and water revenues of the prepaid tests.
        r.SerialNo = serial : r.NativeName = name : r.Revenue_Status = RevStatus.دوري_شهري
        Return r
    End Function

    ''' <summary>The outside system's user number of the logged-on user (UserAccount.PrePaymentNo).</summary>
    Public Shared Sub Cashier(ByVal os As IObjectSpace, ByVal number As String)
        Dim account As UserAccount = os.CreateObject(Of UserAccount)()
        account.PrePaymentNo = number
        ' The account is tied to the current security user, and PrePaymentNo is compared with the
        ' outside rows' user column: LAST_UPDATE_USER "CARE1" in the care bills and VEZNE_KOD
        ' "CASH1" in the prepaid payments.
        account.UserName = os.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
    End Sub
End Class

''' <summary>ImportReceiptVouchers and AcceptImportedData on the out-patient dashboard (care system).</summary>
Public Class CareSystemImportTests
    Implements IClassFixture(Of ImportFixture)
    ''' <summary>
    ''' The class fixture is created once for the class's tests, so they share one application and
    ''' one catalog.
    ''' </summary>
    Private ReadOnly fixture As ImportFixture

    Public Sub New(ByVal fixture As ImportFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ActiveBillsBecomeAcceptedInvoicesOfThePatientAndThePayorAndAreFlaggedInTheCareSystem()
        ' bill 1001: the patient 30 and the payor 70 of 100, its lines 60 and 30 (10 short); bill
        ' 1002: the patient alone (payor 1); 1003 imported before; 1004 not active
        Dim care As String = ImportFixture.OutsideSystem(
            "create table TS_BILL_HEADER (BILL_NO NUMBER, BILL_DATE NUMBER, BILL_STATUS NUMBER, PATIENT_NO NUMBER, PAITENT_NAME VARCHAR2(100), PAYOR_NO NUMBER, PAYOR_NAME VARCHAR2(100), EVENT_NO NUMBER, BILL_TOTAL_VALUE NUMBER, PATIENT_TOTAL_VALUE NUMBER, PATIENT_TOTAL_DISCOUNT NUMBER, PAYOR_TOTAL_VALUE NUMBER, PAYOR_TOTAL_DISCOUNT NUMBER, ADMISSION_DATE NUMBER, DISCHARGE_DATE NUMBER, LAST_UPDATE_USER VARCHAR2(30), IMPORTED_FLAG NUMBER, IMPORTED_DATE NUMBER)",
            "create table TS_BILL_DETAILS (BILL_NO NUMBER, SERIAL_NO NUMBER, DEPT_NO NUMBER, SUB_DEPT_NO NUMBER, SUB_DEPT_NAME VARCHAR2(100), SERVICE_TOTAL_AMT NUMBER, SERVICE_PATIENT_AMT NUMBER, SERVICE_PATIENT_DISCOUNT NUMBER, SERVICE_PAYOR_AMT NUMBER, SERVICE_PAYOR_DISCOUNT NUMBER)",
            "insert into TS_BILL_HEADER values (1001, 20261201, 1, 501, 'Patient One', 7, 'Insurer Seven', 9001, 100, 30, 0, 70, 0, 20261128, 20261201, 'CARE1', null, null)",
            "insert into TS_BILL_HEADER values (1002, 20261203, 1, 502, 'Patient Two', 1, null, 9002, 40, 40, 2, 0, 0, null, null, 'CARE1', null, null)",
            "insert into TS_BILL_HEADER values (1003, 20261204, 1, 503, 'Patient Three', 1, null, 9003, 25, 25, 0, 0, 0, null, null, 'CARE1', 1, 20261205)",
            "insert into TS_BILL_HEADER values (1004, 20261205, 0, 504, 'Patient Four', 1, null, 9004, 15, 15, 0, 0, 0, null, null, 'CARE1', null, null)",
            "insert into TS_BILL_DETAILS values (1001, 1, 10, 1, 'Room', 60, 18, 0, 42, 0)",
            "insert into TS_BILL_DETAILS values (1001, 2, 10, 2, 'Laboratory', 30, 9, 0, 21, 0)",
            "insert into TS_BILL_DETAILS values (1002, 1, 10, 1, 'Room', 40, 40, 2, 0, 0)",
            "insert into TS_BILL_DETAILS values (1003, 1, 10, 1, 'Room', 25, 25, 0, 0, 0)",
            "insert into TS_BILL_DETAILS values (1004, 1, 10, 2, 'Laboratory', 15, 15, 0, 0, 0)")
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        fixture.Settings(os, care)
        ' Revenue 10 matches DEPT_NO 10, and its subs numbered 1 and 2 match the lines'
        ' SUB_DEPT_NO values.
        Dim inpatient As tblRMISRevenue = ImportFixture.Revenue(os, 10, "Inpatient")
        For Each serial As Long In {1, 2}
            Dim department As RMISRevenueSub = os.CreateObject(Of RMISRevenueSub)()
            department.tblRMISRevenue = inpatient : department.SerialNo = serial
        Next
        Dim identity As tblRMISDocumentsTypes = os.CreateObject(Of tblRMISDocumentsTypes)()
        identity.SerialNo = 1
        ImportFixture.Cashier(os, "CARE1")
        os.CommitChanges()

        fixture.Navigate("RMISSystem", "OutPatientDashboard")
        ' The range holds all four bill dates, so 1003 is left out only by its IMPORTED_FLAG and
        ' 1004 only by its BILL_STATUS of 0.
        fixture.Run("ImportReceiptVouchers", #12/1/2026#, #12/15/2026#)

        ' A PAYOR_NO of 1 means the patient pays alone: patients 501 and 502 become type 1
        ' customers with no payor number, and payor 7 becomes a type 2 customer of its own.
        Assert.Equal({"501|||1", "502|||1", "|7|Insurer Seven|2"}, fixture.Rows("select PatientNo, PayorNo, case when PayorNo is null then '' else NativeName end, Customer_Type from tblRMISCustomer order by PayorNo, PatientNo"))
        ' accepted invoices, pending the acceptance of the import (TempSerialNo 1), whose lines
        ' carry the customer's share of each service; the customer's share of the bill is the
        ' debt, the difference between the bill and its lines logged
        Assert.Equal({"1001|Insurer Seven|70|4|1|63", "1001|Patient One|30|4|1|27", "1002|Patient Two|40|4|1|40"},
                     fixture.Rows("select h.CareBillNo, c.NativeName, cast(h.CustomerTotalAmount as float), s.SerialNo, d.TempSerialNo, (select cast(sum(l.CalculatedTotalAmount) as float) from tblRMISRevenueInvoiceD l where l.tblRMISRevenueInvoiceH = h.Oid) " &
                                  "from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid join tblRMISCustomer c on c.Oid = h.tblRMISCustomer join tblConfRMISRevenueInvoiceStatus s on s.Oid = h.tblConfRMISRevenueInvoiceStatus order by h.CareBillNo, c.NativeName"))
        ' One debt row of type 'D' per customer, each equal to that customer's share of the bill,
        ' not to the sum of its lines.
        Assert.Equal({"Insurer Seven|70", "Patient One|30", "Patient Two|40"}, fixture.Rows("select c.NativeName, cast(sum(d.TotalAmount) as float) from RMISDBDetail d join tblRMISCustomer c on c.Oid = d.CustomerName where d.TransactionType = 'D' and d.DocumentName = 'Revenue Invoice' group by c.NativeName order by c.NativeName"))
        ' Bill 1001's shortfall of 100 − 90 = 10 is logged against the bill number.
        Assert.Equal({"1001|10"}, fixture.Rows("select Exception, Remarks from RMISErrors"))
        ' The log gets one row per invoice, so 1001 appears twice (patient and payor) and 1002
        ' once.
        Assert.Equal({"1001", "1001", "1002"}, fixture.Rows("select VoucherNo from IMPORTED_DATA where VoucherType = 1 order by VoucherNo"))
        Dim today As String = Date.Today.ToString("yyyyMMdd")
        ' The imported bills are flagged with today's date in yyyyMMdd form; 1003 keeps its
        ' earlier flag and date, and 1004 stays unflagged.
        Assert.Equal({"1001|1|" & today, "1002|1|" & today, "1003|1|20261205", "1004||"}, ImportFixture.OutsideRows(care, "select BILL_NO, IMPORTED_FLAG, IMPORTED_DATE from TS_BILL_HEADER order by BILL_NO"))

        fixture.Run("AcceptImportedData")
        ' Accepting the import moves every header's TempSerialNo from 1 to 2.
        Assert.Equal({"2", "2", "2"}, fixture.Rows("select TempSerialNo from RMISDocHeader"))
    End Sub
End Class

''' <summary>ImportPrePaymentAgreements on the prepaid agreements' list (prepaid system).</summary>
Public Class PrepaidAgreementsImportTests
    Implements IClassFixture(Of ImportFixture)
    Private ReadOnly fixture As ImportFixture

    Public Sub New(ByVal fixture As ImportFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ActiveSubscribersBecomePrepaymentAgreementsLinkedToTheElectricityAgreementOfTheirOldNumber()
        ' 3001 is active and its old number 55 matches an electricity agreement. 3002 is active,
        ' but no agreement has its old number. 3003's ABONE_DURUM is 'P', not 'A'.
        Dim prepaid As String = ImportFixture.OutsideSystem(
            "create table ABN_ABONE (ABONE_ID NUMBER, ABONE_DURUM VARCHAR2(1), KAYIT_TARIH DATE, ESKI_ABONE_NO VARCHAR2(20), KULLANICI_KOD VARCHAR2(20))",
            "insert into ABN_ABONE values (3001, 'A', '2026-11-01 09:00:00', '55', 'U7')",
            "insert into ABN_ABONE values (3002, 'A', '2026-11-02 09:00:00', 'X-9', 'U7')",
            "insert into ABN_ABONE values (3003, 'P', '2026-11-03 09:00:00', '56', 'U7')")
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim electricity As tblRMISRevenue = ImportFixture.Revenue(os, 20, "Electricity")
        ' ElectricityRevenue is the same revenue the seeded agreement below is on.
        fixture.Settings(os, prepaid).ElectricityRevenue = electricity
        Dim subscriber As tblRMISCustomer = os.CreateObject(Of tblRMISCustomer)()
        subscriber.NativeName = "Subscriber One"
        Dim agreement As RMIS_AGREEMENTS = os.CreateObject(Of RMIS_AGREEMENTS)()
        agreement.RMIS_CUSTOMER = subscriber : agreement.REVENUE = electricity : agreement.SystemAgreementNo = "55" : agreement.PRE_AGREEMENT_ID = "55"
        os.CommitChanges()

        fixture.ShowList(GetType(BIS_PREPAYMENT_AGREEMENTS))
        ' No dates are passed, so Run executes the action once without waiting for a date dialog.
        fixture.Run("ImportPrePaymentAgreements")

        Dim imported As BIS_PREPAYMENT_AGREEMENTS() = fixture.App.CreateObjectSpace().GetObjects(Of BIS_PREPAYMENT_AGREEMENTS)().OrderBy(Function(a) a.SerialNo).ToArray()
        ' Ordered by SerialNo, the two active rows come out as 3001 then 3002; the 'P' row is not
        ' imported.
        Assert.Equal({"3001", "3002"}, imported.Select(Function(a) a.SystemAgreementNo))
        Assert.Equal({True, False}, imported.Select(Function(a) a.AgreementStatus))
        ' Only 3001 matches agreement 55, so only it gets that agreement, the agreement's customer
        ' and an AgreementStatus of True. 3002 gets neither, shown as Guid.Empty.
        Assert.Equal({agreement.Oid, Guid.Empty}, imported.Select(Function(a) If(a.AgreementNo Is Nothing, Guid.Empty, a.AgreementNo.Oid)))
        Assert.Equal({subscriber.Oid, Guid.Empty}, imported.Select(Function(a) If(a.Customer Is Nothing, Guid.Empty, a.Customer.Oid)))
        ' The agreement dates are KAYIT_TARIH with the time of day dropped.
        Assert.Equal({#11/1/2026#, #11/2/2026#}, imported.Select(Function(a) a.AgreementDate))
        ' The agreements are logged under VoucherType 2, apart from the payments' and bills' type
        ' 1.
        Assert.Equal({"3001", "3002"}, fixture.Rows("select VoucherNo from IMPORTED_DATA where VoucherType = 2 order by VoucherNo"))
    End Sub
End Class

''' <summary>ImportRVPreviousPaid, CancelImport and AcceptBillsPreviosPaid on the prepaid dashboard (prepaid system).</summary>
Public Class PrepaidPaymentsImportTests
    Implements IClassFixture(Of ImportFixture)
    Private ReadOnly fixture As ImportFixture

    Public Sub New(ByVal fixture As ImportFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub PaymentsAreImportedPendingThenCancelledOrAcceptedAsAPaidInvoiceAndAReceiptSettlingTheOldestDebt()
        ' subscriber 3001 paid a charge of 50 (electricity: an invoice and its receipt) and 30 of
        ' his water debts; 3002 is not linked to a customer; 4004 is out of the dates, 4005 not valid
        Dim prepaid As String = ImportFixture.OutsideSystem(
            "create table ABN_ABONE (ABONE_ID NUMBER, ABONE_DURUM VARCHAR2(1), KAYIT_TARIH DATE, ESKI_ABONE_NO VARCHAR2(20), KULLANICI_KOD VARCHAR2(20))",
            "create table ABN_FATURA (FATURA_ID NUMBER, ABONE_ID NUMBER, KAYIT_TARIH DATE, FATURA_DURUM VARCHAR2(1), TUTAR NUMBER, VEZNE_KOD VARCHAR2(20))",
            "create table ABN_FATURA_DETAY (FATURA_ID NUMBER, SIRA_NO NUMBER, HIZMET_KOD VARCHAR2(20), TUTAR NUMBER)",
            "insert into ABN_ABONE values (3001, 'A', '2026-11-01 09:00:00', '55', 'U7')",
            "insert into ABN_ABONE values (3002, 'A', '2026-11-02 09:00:00', 'X-9', 'U7')",
            "insert into ABN_FATURA values (4001, 3001, '2026-12-02 10:30:00', 'E', 50, 'CASH1')",
            "insert into ABN_FATURA values (4002, 3001, '2026-12-03 11:00:00', 'E', 30, 'CASH1')",
            "insert into ABN_FATURA values (4003, 3002, '2026-12-04 12:00:00', 'E', 20, 'CASH1')",
            "insert into ABN_FATURA values (4004, 3001, '2026-10-01 12:00:00', 'E', 10, 'CASH1')",
            "insert into ABN_FATURA values (4005, 3001, '2026-12-05 12:00:00', 'I', 10, 'CASH1')",
            "insert into ABN_FATURA_DETAY values (4001, 1, 'EL', 50)",
            "insert into ABN_FATURA_DETAY values (4002, 1, 'WD', 30)",
            "insert into ABN_FATURA_DETAY values (4003, 1, 'EL', 20)")
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim electricity As tblRMISRevenue = ImportFixture.Revenue(os, 20, "Electricity")
        ' PrePaymentNo maps HIZMET_KOD to a revenue ("EL" and "WD"). Only electricity has
        ' RVAndInvoice, so its charge becomes an invoice with its own receipt, while a water
        ' payment becomes a receipt against existing debt.
        electricity.PrePaymentNo = "EL" : electricity.RVAndInvoice = True
        Dim water As tblRMISRevenue = ImportFixture.Revenue(os, 21, "Water")
        water.PrePaymentNo = "WD"
        Dim settings As RMIS_Settings = fixture.Settings(os, prepaid)
        settings.ElectricityRevenue = electricity : settings.PrePaymentCompany = PrePayment.ELECTROMED
        Dim subscriber As tblRMISCustomer = os.CreateObject(Of tblRMISCustomer)()
        subscriber.NativeName = "Subscriber One"
        Dim electricityAgreement As RMIS_AGREEMENTS = os.CreateObject(Of RMIS_AGREEMENTS)()
        electricityAgreement.RMIS_CUSTOMER = subscriber : electricityAgreement.REVENUE = electricity : electricityAgreement.SystemAgreementNo = "55"
        Dim waterAgreement As RMIS_AGREEMENTS = os.CreateObject(Of RMIS_AGREEMENTS)()
        waterAgreement.RMIS_CUSTOMER = subscriber : waterAgreement.REVENUE = water : waterAgreement.SystemAgreementNo = "3001"
        ' These rows look already imported: both subscriptions have agreements logged under
        ' VoucherType 2, but only 3001 is linked to a customer and an agreement, which leaves 4003
        ' of 3002 with no one to charge.
        For Each subscription As String In {"3001", "3002"}
            Dim linked As BIS_PREPAYMENT_AGREEMENTS = os.CreateObject(Of BIS_PREPAYMENT_AGREEMENTS)()
            linked.SystemAgreementNo = subscription
            If subscription = "3001" Then linked.Customer = subscriber : linked.AgreementNo = electricityAgreement : linked.AgreementStatus = True
            Dim imported As IMPORTED_DATA = os.CreateObject(Of IMPORTED_DATA)()
            imported.VoucherNo = subscription : imported.VoucherType = 2
        Next
        ImportFixture.Cashier(os, "CASH1")
        os.CommitChanges()
        ' the subscriber's accepted water invoice of 45: his open debt
        Dim currency As FundAccountingSys.Module.tblCurrency = os.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = True"))
        Dim user As Guid = CType(SecuritySystem.CurrentUserId, Guid)
        ' The open water debt is created through the RMISAcceptBill1 procedure, with the arguments
        ' passed in the order shown.
        CType(os, XPObjectSpace).Session.ExecuteSproc("RMISAcceptBill1", New OperandValue(user), New OperandValue(subscriber.Oid), New OperandValue(45), New OperandValue(water.Oid), New OperandValue(99), New OperandValue(currency.Oid),
                                                      New OperandValue(Nothing), New OperandValue(Nothing), New OperandValue(waterAgreement.Oid), New OperandValue(Nothing), New OperandValue(user))

        fixture.Navigate("RMISSystem", "PrePayedDashboared")
        fixture.Run("ImportRVPreviousPaid", #12/1/2026#, #12/15/2026#)
        ' A pending invoice is one of RInvoiceType 5 in the status numbered 0, whose RMISDocHeader
        ' SerialNo is still negative.
        Dim pendingInvoices As String = "select h.CareBillNo, cast(h.TotalAmount as float), cast(l.LocalCrAmount as float), case when d.SerialNo < 0 then 'pending' else 'numbered' end from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid join tblRMISRevenueInvoiceD l on l.tblRMISRevenueInvoiceH = h.Oid where h.RInvoiceType = 5 and h.tblConfRMISRevenueInvoiceStatus = (select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0)"
        ' A pending receipt is one of ReceiptType 2 with SerialNo 0; the count is the number of
        ' debt detail rows linked to it.
        Dim pendingReceipts As String = "select h.ReceiptNo, cast(h.LocalTotalDetail as float), (select count(*) from RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails k where k.RMISReceiptVoucherHs = h.Oid) from RMISReceiptVoucherH h where h.ReceiptType = 2 and h.SerialNo = 0"
        Dim importLog As String = "select VoucherNo from IMPORTED_DATA where VoucherType = 1 order by VoucherNo"
        ' Worked: 4001 (EL, 50) becomes a pending invoice of 50. 4002 (WD, 30) becomes a pending
        ' receipt linked to one debt row. 4003 is skipped for its unlinked subscriber, 4004 for
        ' its date outside the range, and 4005 for its FATURA_DURUM 'I'.
        Assert.Equal({"4001|50|50|pending"}, fixture.Rows(pendingInvoices))
        Assert.Equal({"4002|30|1"}, fixture.Rows(pendingReceipts))
        Assert.Equal({"4001", "4002"}, fixture.Rows(importLog))

        ' Cancelling removes the pending invoices with their headers (no orphan RMISDocHeader rows
        ' remain), the pending receipts and the log rows.
        fixture.Run("CancelImport")
        Assert.Empty(fixture.Rows(pendingInvoices))
        Assert.Empty(fixture.Rows("select Oid from RMISDocHeader where Oid not in (select Oid from tblRMISRevenueInvoiceH)"))
        Assert.Empty(fixture.Rows(pendingReceipts))
        Assert.Empty(fixture.Rows(importLog))

        ' Importing the same payments again proves the cancel freed them; accepting then numbers
        ' what was pending.
        fixture.Run("ImportRVPreviousPaid", #12/1/2026#, #12/15/2026#)
        fixture.Run("AcceptBillsPreviosPaid")
        ' the charge: an accepted invoice, paid by its own receipt; the 30: the water debt's part
        Assert.Equal({"4001|4|3|numbered"}, fixture.Rows("select h.CareBillNo, s.SerialNo, h.EnumProperty, case when d.SerialNo < 0 then 'pending' else 'numbered' end from tblRMISRevenueInvoiceH h join RMISDocHeader d on d.Oid = h.Oid join tblConfRMISRevenueInvoiceStatus s on s.Oid = h.tblConfRMISRevenueInvoiceStatus"))
        ' 4001's receipt of type 1 pays its own invoice of 50, and 4002's receipt of type 2 pays
        ' 30 toward the water debt.
        Assert.Equal({"4001|1|50", "4002|2|30"}, fixture.Rows("select ReceiptNo, ReceiptType, cast(LocalTotalDetail as float) from RMISReceiptVoucherH where SerialNo > 0 order by ReceiptNo"))
        ' Worked: the electricity debt of 50 is paid in full (status 3, 50 paid before). The water
        ' debt of 45 got 30, which leaves 15, and has status 2.
        Assert.Equal({"Electricity|50|3|50", "Water|45|2|30"}, fixture.Rows("select r.NativeName, cast(d.TotalAmount as float), d.InvoiceStatus, cast(d.PrevPayment as float) from RMISDBDetail d join tblRMISRevenue r on r.Oid = d.RevenueName where d.TransactionType = 'D' and d.DocumentName = 'Revenue Invoice' order by r.NativeName"))
        ' The acceptance history's remark starts with the 80 accepted, 50 + 30.
        Assert.StartsWith("80", fixture.Rows("select Remarks from RMISPrePayedAcceptingHistory").Single())
    End Sub
End Class

''' <summary>Import Cheques on a journal voucher, the file chosen in its file dialog as the user types its name.</summary>
Public Class ChequeImportTests
    Implements IClassFixture(Of MainWindowFixture)
    ''' <summary>
    ''' Only the main window fixture is needed, because the cheques come from a file and not from an
    ''' outside system.
    ''' </summary>
    Private ReadOnly fixture As MainWindowFixture

    Public Sub New(ByVal fixture As MainWindowFixture)
        Me.fixture = fixture
    End Sub

    <Fact>
    Public Sub ChequesInAForeignCurrencyAreBalancedAtItsOwnArchivedRate()
        ' the dollar's archived rate of 3.5 (its rate now 3); the euro's rate was archived later
        Dim os As IObjectSpace = fixture.App.CreateObjectSpace()
        Dim dollar As tblCurrency = os.CreateObject(Of tblCurrency)() : dollar.NativeName = "Dollar" : dollar.CurrencyRate = 3
        Dim euro As tblCurrency = os.CreateObject(Of tblCurrency)() : euro.NativeName = "Euro" : euro.CurrencyRate = 4
        ' The dollar's rate was archived ten days ago at 3.5 and is now 3; the euro's archive is
        ' two days ago.
        For Each archived In {Tuple.Create(dollar, 3.5, -10), Tuple.Create(euro, 4.0, -2)}
            Dim a As tblCurrencyRateArchive = os.CreateObject(Of tblCurrencyRateArchive)()
            a.tblCurrency = archived.Item1 : a.NewRate = archived.Item2 : a.CurrencyDate = Date.Today.AddDays(archived.Item3)
        Next
        os.CommitChanges()
        ' a file ending in an empty line, as spreadsheets save it
        ' in a folder of its own, whose listing in the open dialog holds no picture to draw
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "cheques" & Guid.NewGuid().ToString("N"))).FullName
        Dim file As String = IO.Path.Combine(folder, "cheques.csv")
        ' One cheque row with Amount 100 at Rate 3.5 and LocalDr 350, whose Currency column is the
        ' dollar's SerialNo as read after the commit; the trailing empty line must be skipped by
        ' the import.
        IO.File.WriteAllText(file, "Date,Payee,Account,Fund,LocalDr,Amount,Rate,Currency,No,Branch,Bank,Sub,GL,Type,Description" & vbLf &
                                   Date.Today.ToString("yyyy-MM-dd") & ",Payee,123,1,350,100,3.5," & dollar.SerialNo & ",555,0,0,0,0,D,Cheque" & vbLf & vbLf)

        ' A new journal voucher window opened from its list, whose ImportCheques action is clicked
        ' below.
        Dim window As WinWindow = fixture.NewFromList(GetType(tblJournalVoucherH))
        Try
            Dim action As SimpleAction = CType(window.VisibleActions().Single(Function(a) a.Id = "ImportCheques"), SimpleAction)
            Dim answered As Boolean = False
            Using answer As New Timer() With {.Interval = 100}
                AddHandler answer.Tick, Sub()
                                            For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToArray()
                                                ' The "&" is stripped because a mnemonic marker may
                                                ' sit in the caption. A modal form without an Open
                                                ' button is left alone.
                                                Dim open As Button = Controls(dialog).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open")
                                                If open Is Nothing Then Continue For
                                                ' The file name box is the editable drop-down combo
                                                ' nearest to the Open button in height.
                                                Dim name As ComboBox = Controls(dialog).OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).OrderBy(Function(c) Math.Abs(c.Top - open.Top)).First()
                                                ' the dialog may open in a folder that is gone (the one it used last): the user goes to the file's folder first
                                                name.Text = folder
                                                open.PerformClick()
                                                ' With the dialog now in the file's folder, typing
                                                ' the full path and pressing Open again chooses the
                                                ' file.
                                                name.Text = file
                                                open.PerformClick()
                                                answered = True
                                            Next
                                        End Sub
                answer.Start()
                ' a quit message left by the applications of earlier tests ends the dialog's loop
                ' before it is answered: the user opens it again
                For tries As Integer = 1 To 100
                    action.DoExecute()
                    ' answered is set inside the tick, so the retry loop ends after the first
                    ' execution whose dialog got the file.
                    If answered Then Exit For
                Next
            End Using
            ' The lines are read from the voucher the window is showing after the import.
            Dim lines = CType(window.View.CurrentObject, tblJournalVoucherH).tblJournalVoucherDs.Cast(Of tblJournalVoucherD)().ToList()
            ' the cheque of 100 dollars and its balancing credit of 350 in the default currency
            Assert.Equal(2, lines.Count)
            ' The balancing credit in the default currency is 100 × 3.5 = 350. At the dollar's
            ' current rate of 3 it would be 300, so this tells the archived rate from the current
            ' one.
            Assert.Equal(350.0, lines.Single(Function(l) l.tblCurrency.isDefault).LocalCrAmount)
        Finally
            ' The window is closed and the folder deleted in Finally, even when an assertion
            ' fails.
            window.Form.Close()
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    Private Shared Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Walks the whole control tree depth first, each control followed by its descendants,
        ' because a dialog's buttons and combos sit inside nested containers.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function
End Class
