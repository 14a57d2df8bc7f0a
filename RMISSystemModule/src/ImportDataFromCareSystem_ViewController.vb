' Pulls hospital bills and prepayment invoices from an Oracle database into the application's
' database, using raw queries on the view's XPObjectSpace session. The Oracle source, user and
' password come from the first RMIS_Settings row. Both import actions show one date-range dialog
' built in Form_Loading; View.Id picks its OK handler, which closes importForm and reads the
' shared dateTime1 and dateTime2 fields. Imported rows stay provisional, each imported source
' number is recorded in IMPORTED_DATA, and hospital bills are also flagged in Oracle.
' AcceptImportedData and AcceptBillsPreviosPaid promote provisional rows, and CancelImport deletes
' the prepayment ones.
Imports System
Imports System.Linq
Imports System.Drawing
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel

<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Maintainability", "CA1506")> _
Partial Public Class ImportDataFromCareSystem_ViewController
    Inherits DevExpress.ExpressApp.ViewController
    ''' <summary>
    ''' The modal date-range dialog. Each import action replaces it with a new form, and the OK
    ''' handlers close it before they start work.
    ''' </summary>
    Private importForm As Form
    ''' <summary>
    ''' Start of the import range. Form_Loading recreates it for every dialog, and the OK handlers
    ''' read it after the dialog has closed. That works because closing a modal form hides it
    ''' without disposing its controls.
    ''' </summary>
    Private dateTime1 As DateTimePicker
    ''' <summary>
    ''' End of the import range. Both ends are inclusive in the Oracle queries, which compare TRUNC
    ''' of the date column with &gt;= and &lt;=.
    ''' </summary>
    Private dateTime2 As DateTimePicker
    ''' <summary>
    ''' Caption selector for ProgressBar_CustomDisplayText. As a field it keeps its last value
    ''' between imports. At its initial 0 no caption branch matches, so the bar keeps its default
    ''' text.
    ''' </summary>
    Private ProgressStage As Short = 0

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs the parameterless constructor below, so InitializeComponent and
        ' RegisterActions have created the actions before the controller joins the container.
        MyClass.New()

        Container.Add(Me)
    End Sub
    ''' <summary>
    ''' RegisterActions picks the designer-created actions out of components, so it has to follow
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Insert any initialization after the InitializeComponent() call.

        ' Target required Views (via the TargetXXX properties) and create their Actions. 
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Handler of the ImportReceiptVouchers action. It builds a fresh fixed-size dialog on every
    ''' click and blocks in ShowDialog until the dialog is closed. The controls are added by the
    ''' Load handler, which places them relative to the form's Width and Height.
    ''' </summary>
    Private Sub ImportReceiptVouchers_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ImportReceiptVouchers.Execute
        importForm = New Form()
        importForm.BackColor = Color.LightCyan
        importForm.FormBorderStyle = FormBorderStyle.FixedDialog
        ' The caption reads as an import from the medical system.
        importForm.Text = "استيراد من النظام الطبي"
        importForm.ShowIcon = False
        ' 350 by 170 is the size Form_Loading measures from; the button, label and picker
        ' positions are all offsets from it.
        importForm.Size = New System.Drawing.Size(350, 170)
        importForm.StartPosition = FormStartPosition.CenterScreen
        ' The Load handler is attached to this new form only, so it runs once per dialog and
        ' creates new pickers each time.
        AddHandler importForm.Load, AddressOf Form_Loading
        ' ShowDialog returns only after the OK handler calls Close or Cancel is pressed.
        importForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Load handler shared by both import dialogs. It creates the buttons, labels and date pickers,
    ''' positions them from the form size, and wires OK to the import that fits the current view.
    ''' With the 350 by 170 form, OK sits at (250, 100), Cancel at (160, 100), the from-label at
    ''' (250, 10) and the to-label at (250, 50). Each picker is placed directly to the left of its
    ''' label.
    ''' </summary>
    Private Sub Form_Loading(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim buttonOk As New Button()
        Dim buttonCancel As New Button()
        Dim dateLable As New Label()
        Dim datetoLable As New Label()
        ' New pickers replace the field values every time a dialog loads, so the handlers always
        ' read the dialog just shown. A new picker starts at the current date.
        dateTime2 = New DateTimePicker()
        dateTime1 = New DateTimePicker()
        buttonOk.Text = "موافق"
        dateLable.Text = ": من تاريخ"
        datetoLable.Text = ": إلى تاريخ"
        ' OK sits 100 pixels from the right edge and 70 from the bottom. The labels and pickers
        ' are positioned from this point, so moving it moves them too.
        buttonOk.Location = New System.Drawing.Point(importForm.Width - 100, importForm.Height - 70)
        buttonCancel.Text = "الغاء الأمر"
        buttonCancel.Location = New System.Drawing.Point(importForm.Width - 190, importForm.Height - 70)
        ' The two labels share the OK button's column, 90 and 50 pixels above it.
        dateLable.Location = New Point(buttonOk.Location.X, buttonOk.Location.Y - 90)
        datetoLable.Location = New Point(buttonOk.Location.X, buttonOk.Location.Y - 50)
        ' Subtracting the picker's own Width right-aligns it against its label; with the default
        ' picker width of 200 the x-coordinate is 50.
        dateTime1.Location = New Point(dateLable.Location.X - dateTime1.Width, dateLable.Location.Y)
        dateTime2.Location = New Point(datetoLable.Location.X - dateTime2.Width, datetoLable.Location.Y)
        importForm.MaximizeBox = False
        importForm.MinimizeBox = False
        ' Both pickers display day/month/year. The handlers read the DateTime Value, so this
        ' format affects display only.
        dateTime2.Format = DateTimePickerFormat.Custom
        dateTime2.CustomFormat = "dd/MM/yyyy"
        dateTime1.Format = DateTimePickerFormat.Custom
        dateTime1.CustomFormat = "dd/MM/yyyy"
        ' Both import actions land here, so the current View.Id picks the OK handler. The
        ' prepayment dashboard runs PreviousPaidRV, the inpatient revenue invoice list runs
        ' ImportRevenuesButton, and any other view runs the hospital bill import. The comparison
        ' is an exact, case-sensitive string match.
        If View.Id.Equals("PrePayedDashboared") Then
            AddHandler buttonOk.Click, AddressOf PreviousPaidRV
        ElseIf View.Id.Equals("HosptialInPatientRevenueInvoices_ListView") Then
            AddHandler buttonOk.Click, AddressOf ImportRevenuesButton
        Else
            AddHandler buttonOk.Click, AddressOf ImportHospitalReceiptVouchers
        End If
        datetoLable.Font = New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        dateLable.Font = New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        ' Making buttonCancel the form's CancelButton lets it, and the Esc key, close the modal
        ' dialog without a Click handler of its own.
        importForm.CancelButton = buttonCancel
        importForm.Controls.Add(buttonOk)
        importForm.Controls.Add(dateLable)
        importForm.Controls.Add(dateTime2)
        importForm.Controls.Add(dateTime1)
        importForm.Controls.Add(buttonCancel)
        importForm.Controls.Add(datetoLable)
    End Sub

    Private Sub CancelbuttonClicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        importForm.Close()
    End Sub
    ''' <summary>
    ''' OK handler for the hospital bill import. Unless earlier imports are still unapproved, it
    ''' opens the Oracle connection and walks each unflagged bill with BILL_STATUS 1 in the range.
    ''' For each bill it creates up to two provisional revenue invoices, one for the patient share
    ''' and one for the payor share, each with its own copy of the bill's lines. A posted invoice
    ''' goes to a stored procedure and into IMPORTED_DATA, and its bill is flagged in Oracle. An
    ''' invoice with an undefined sub-revenue line is deleted again.
    ''' </summary>
    Private Sub ImportHospitalReceiptVouchers(sender As Object, e As EventArgs)


        ' TempSerialNo 1 marks document headers imported but not yet approved; AcceptImportedData
        ' is what moves such rows to 2.
        Dim countRevenueInvoice As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select Count(Oid) from RMISDocHeader where TempSerialNo = 1 ").ResultSet(0).Rows(0).Values(0))
        ' Receipt vouchers are checked the same way; one left at TempSerialNo 1 blocks this import
        ' as well.
        Dim countRevenueReceiptVoucher As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select Count(Oid) from RMISReceiptVoucherH where TempSerialNo = 1 ").ResultSet(0).Rows(0).Values(0))
        If countRevenueInvoice > 0 Or countRevenueReceiptVoucher > 0 Then
            ' The dialog is closed, not disposed: this handler runs inside its ShowDialog, and a form
            ' disposed there never returns from ShowDialog once a message box has shown (Mono).
            importForm.Close()
            ' The message asks the user to approve the imported data before importing again;
            ' nothing else happens on this path.
            DevExpress.XtraEditors.XtraMessageBox.Show("يرجى إعتماد البيانات المستوردة قبل الإستيراد")
        Else
            ' The dialog is closed before the import starts. The picker values read below stay
            ' available because a closed modal form is not disposed.
            importForm.Close()
            Dim strMessageCancelledInvoices As String = ""
            Dim strMessageImpotredInvoices As String = ""
            Dim ImportedInvoices As String = ""
            Dim ImportedVouchers As String = ""
            Dim ConnectionStringFailed As String = ""
            ' The signed-in user's record supplies the Oid stamped as creator on new customers,
            ' error rows and IMPORTED_DATA rows, and as ImportedUser on each invoice.
            Dim CurrentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
            Dim currencyDefaultCriteria As CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("RMISDefaultCurrency = 1")
            Dim CurrencyDefault As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(currencyDefaultCriteria)
            Dim InvoiceStatusCriteria As CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 4")
            Dim InvoiceStatus As tblConfRMISRevenueInvoiceStatus = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(InvoiceStatusCriteria)
            ' Only the first RMIS_Settings row is read; with no row, Rows(0) throws before any
            ' connection is attempted. Its three values fill the Oracle connection string, each
            ' wrapped in single quotes.
            Dim ImportedData As SelectStatementResultRow = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select DateSource ,UserName , Password from RMIS_Settings ").ResultSet(0).Rows(0)
            Dim connString As String = "Data Source= '" + ImportedData.Values(0).ToString + "'; " + "User Id='" + ImportedData.Values(1).ToString + "';" + "Password='" + ImportedData.Values(2).ToString + "';"
            Dim myConnection As New OracleConnection(connString)
            ' The connection is opened before the Try, so a failed open leaves the handler without
            ' reaching Finally, and nothing has been written at that point.
            myConnection.Open()
            Try
            Dim ImportedReaminder As String = ""
            ' BILL_DATE is read back through DecimalToDate, so it is handled as a yyyyMMdd number;
            ' both range bounds are converted the same way before being compared with TRUNC of it.
            Dim ImportedDateFrom As Decimal = DateToDecimal(dateTime1.Value)
            Dim ImportedDateTo As Decimal = DateToDecimal(dateTime2.Value)
            ' Only bills with BILL_STATUS 1, inside the range, and with both IMPORTED_DATE and
            ' IMPORTED_FLAG still null are read, in bill_no order. Bills flagged by an earlier run
            ' are therefore never selected again.
            Dim OTHstring As String = "select * from TS_BILL_HEADER where BILL_STATUS = 1 and TRUNC(bill_date) >= '" + ImportedDateFrom.ToString + "' And TRUNC(bill_date) <= '" + ImportedDateTo.ToString + "' And IMPORTED_DATE is null and IMPORTED_FLAG is null  order by bill_no"
            Dim OTHcmd As OracleCommand = New OracleCommand(OTHstring, myConnection)
            OTHcmd.CommandType = CommandType.Text
            Dim OTHreader As OracleDataReader = OTHcmd.ExecuteReader
            ' The count uses the same filter as the reader, so the bar's Maximum matches the
            ' number of bills the loop will visit.
            Dim TotalInvoicesCount As Integer = CInt((New OracleCommand("select count(bill_no) from TS_BILL_HEADER where BILL_STATUS = 1 and TRUNC(bill_date) >= '" + ImportedDateFrom.ToString + "' And TRUNC(bill_date) <= '" + ImportedDateTo.ToString + "' And IMPORTED_DATE is null and IMPORTED_FLAG is null ", myConnection).ExecuteScalar()))
            ' With no matching bills, no progress window appears and control passes straight to
            ' Finally and the refresh.
            If TotalInvoicesCount > 0 Then
                ' The borderless 300 by 25 window is shown modelessly with Show, so the import
                ' loop keeps running on this thread while the bar is visible.
                Dim NewForm As Form = New Form()
                NewForm.Size = New System.Drawing.Size(300, 25)
                NewForm.FormBorderStyle = FormBorderStyle.None
                Dim ProgressBar As New DevExpress.XtraEditors.ProgressBarControl
                ProgressBar.Name = "ProgressBar"

                ' //set LookAndFeel
                ProgressBar.Properties.LookAndFeel.SkinName = "Money Twins"
                ' The skin only takes effect because the control is told not to follow the
                ' application's default look and feel.
                ProgressBar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                ' //set progress bar color 
                ProgressBar.Properties.EndColor = System.Drawing.Color.Red
                ProgressBar.Properties.Appearance.Font = New System.Drawing.Font(ProgressBar.Properties.Appearance.Font, System.Drawing.FontStyle.Bold)
                ProgressBar.Properties.ShowTitle = True
                ' A Step of 1 means each PerformStep in the loop advances the bar by one bill,
                ' against a Maximum equal to the bill count.
                ProgressBar.Properties.Step = 1
                ProgressBar.TabIndex = 2
                ProgressBar.Properties.PercentView = True
                ' This selects the "Import Inpatient Invoices" caption in
                ' ProgressBar_CustomDisplayText.
                ProgressStage = 2
                ' The caption handler is attached to this bar only and reads ProgressStage each
                ' time the text is drawn.
                AddHandler ProgressBar.CustomDisplayText, AddressOf ProgressBar_CustomDisplayText
                ProgressBar.Properties.Minimum = 0
                NewForm.Controls.Add(ProgressBar)
                ProgressBar.Dock = DockStyle.Fill
                NewForm.StartPosition = FormStartPosition.CenterScreen
                NewForm.Show()
                ProgressBar.Properties.Maximum = TotalInvoicesCount
                Dim currencyDefaultCriteria1 As CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("RMISDefaultCurrency = True")
                Dim CurrencyDefault1 As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(currencyDefaultCriteria1)
                Dim InvoiceStatusCriteria1 As CriteriaOperator = DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 4")
                Dim InvoiceStatus1 As tblConfRMISRevenueInvoiceStatus = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(InvoiceStatusCriteria1)
                ' Collects the SUB_DEPT_NAME of every rejected line, one per line, from both the
                ' patient and payor passes; it is shown once after all bills.
                Dim NoImportedRevenue As String = ""
                While OTHreader.Read
                    ' Today's date in yyyyMMdd form is what this run writes into IMPORTED_DATE of
                    ' each bill it flags.
                    Dim dateobj As DateTime = Date.Today.Date
                    Dim strDate As Decimal = DateToDecimal(dateobj)
                    Dim CheckessCount As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Count(VoucherNo),0) from IMPORTED_DATA where VoucherNo ='" + SqlText(OTHreader("BILL_NO")) + "'").ResultSet(0).Rows(0).Values(0))
                    ' The flags are re-read for this bill number, with NVL turning null into 0. A
                    ' bill number met again later in the same reader is skipped once an earlier
                    ' row with that number has been flagged by the update below on this
                    ' connection.
                    Dim ExistBills As Integer = CInt(New OracleCommand("Select NVL(IMPORTED_FLAG,0) From TS_BILL_HEADER where BILL_NO ='" + SqlText(OTHreader("BILL_NO")) + "'", myConnection).ExecuteScalar())
                    Dim ExistBillsDate As Decimal = CDec(New OracleCommand("Select NVL(IMPORTED_DATE,0) From TS_BILL_HEADER where BILL_NO ='" + SqlText(OTHreader("BILL_NO")) + "'", myConnection).ExecuteScalar())
                    If ExistBills = 0 And ExistBillsDate = 0 Then
                        'وجود حركة للمريض 
                        Dim ImportedVoucherUser As System.Guid = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select UserName from UserAccount where PrePaymentNo = '" + SqlText(OTHreader("LAST_UPDATE_USER")) + "'").ResultSet(0).Rows(0).Values(0)
                        Dim PayorNo As Decimal = 0
                        Dim PayorAmount As Decimal = 0
                        Dim PatientAmount As Decimal = 0
                        Dim PayorRatio As Decimal = 0
                        Dim PetientRatio As Decimal = 0
                        Dim TotalBillAmount As Decimal = 0
                        ' A missing payor number, payor total or patient total counts as 0, so a
                        ' bill with only one paying party still gets a valid total.
                        If OTHreader("PAYOR_NO") Is DBNull.Value Then
                            PayorNo = 0
                        Else
                            PayorNo = CDec(OTHreader("PAYOR_NO").ToString)
                        End If
                        If OTHreader("PAYOR_TOTAL_VALUE") Is DBNull.Value Then
                            PayorAmount = 0
                        Else
                            PayorAmount = CDec(OTHreader("PAYOR_TOTAL_VALUE"))
                        End If
                        If OTHreader("PATIENT_TOTAL_VALUE") Is DBNull.Value Then
                            PatientAmount = 0
                        Else
                            PatientAmount = CDec(OTHreader("PATIENT_TOTAL_VALUE"))
                        End If
                        ' The two shares make up the header total, and the ratios split it. With a
                        ' patient total of 30 and a payor total of 70, the total is 100,
                        ' PayorRatio is 0.7 and PetientRatio is 0.3.
                        TotalBillAmount = PatientAmount + PayorAmount
                        ' A zero total gets zero ratios, avoiding a division by zero. Such a bill
                        ' also fails the test below, so it gets no invoice and no flag, though the
                        ' bar still steps for it.
                        If TotalBillAmount = 0 Then
                            PayorRatio = 0
                            PetientRatio = 0
                        Else
                            PayorRatio = PayorAmount / TotalBillAmount
                            PetientRatio = PatientAmount / TotalBillAmount
                        End If
                        If TotalBillAmount <> 0 Then
                            Dim PartPatientAmount As Decimal = 0
                            Dim PartPayorAmount As Decimal = 0
                            Dim BillAmount As Decimal
                            ' The detail lines are summed independently of the header, with null
                            ' SERVICE_TOTAL_AMT values counting as 0.
                            BillAmount = CDec(New OracleCommand("Select Sum(NVL(SERVICE_TOTAL_AMT,0)) From TS_BILL_DETAILS where BILL_NO ='" + SqlText(OTHreader("BILL_NO")) + "'", myConnection).ExecuteScalar())
                            ' A header total that differs from the line sum is logged to
                            ' RMISErrors, with the bill number in Exception and the difference in
                            ' Remarks. The difference is then split by the ratios: a header of 100
                            ' against lines of 90 with a 70/30 split gives PartPayorAmount 7 and
                            ' PartPatientAmount 3. Each part goes to the stored procedure of the
                            ' matching invoice.
                            If TotalBillAmount <> BillAmount Then
                                ' The error row's SerialNo is the current maximum plus one.
                                Dim SerialErr As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Max(ISNULL(SerialNo,0)) from RMISErrors").ResultSet(0).Rows(0).Values(0))
                                SerialErr = SerialErr + 1
                                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Insert Into RMISErrors (Oid,SerialNo,CRDate,CRUser,Exception,Remarks) Values (NEWID()," + "'" + SerialErr.ToString + "', GETDATE(),'" + CurrentUser.Oid.ToString + "'" + ",'" + SqlText(OTHreader("BILL_NO")) + "','" + CType(TotalBillAmount - BillAmount, Decimal).ToString + "')")
                                PartPayorAmount = (TotalBillAmount - BillAmount) * PayorRatio
                                PartPatientAmount = (TotalBillAmount - BillAmount) * PetientRatio
                            End If
                            ' The patient invoice is created only when the patient owes something.
                            If PatientAmount <> 0 Then
                                Dim ImportedCustomer As tblRMISCustomer = Nothing

                                ' A bill with a patient number is tied to that patient's customer,
                                ' which is created first if missing. A bill without one falls back
                                ' to the customer whose NativeName is the emergency-patient name.
                                ' That customer must already exist, or reading its Oid in the
                                ' insert fails.
                                If IsDBNull(OTHreader("PATIENT_NO")) = False Then

                                    Dim PatientCollectionSource As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(tblRMISCustomer))

                                    PatientCollectionSource.Criteria.Add("PatientNo", CriteriaOperator.Parse("PatientNo = ?", OTHreader("PATIENT_NO")))
                                    Dim PatientCollectionSourceCount As Integer = PatientCollectionSource.GetCount()

                                    If PatientCollectionSourceCount = 0 Then
                                        ' New patient customers get the document type whose
                                        ' SerialNo is 1, which must exist.
                                        Dim documentId As System.Guid = (CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISDocumentsTypes)(CriteriaOperator.Parse("SerialNo = 1"))).Oid
                                        ' The new key is generated by the database so it can be
                                        ' written in the insert and matched afterwards.
                                        Dim cridSpace As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                        ' SerialNo is numbered across all customers, while
                                        ' CTSerialNo below is numbered only among Customer_Type 1.
                                        ' Patients and payors (type 2) therefore keep separate
                                        ' CTSerialNo sequences. A computed 0 is raised to 1.
                                        Dim crSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                                        If crSerialNo = 0 Then
                                            crSerialNo = crSerialNo + 1
                                        End If
                                        Dim crCTSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(CTSerialNo)"), CriteriaOperator.Parse("Customer_Type = 1")) + 1
                                        If crCTSerialNo = 0 Then
                                            crCTSerialNo = crCTSerialNo + 1
                                        End If
                                        ' The name goes in as an N-prefixed literal so non-Latin
                                        ' characters survive, with its single quotes doubled. The
                                        ' creating user is the signed-in user, not the bill's
                                        ' updater.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISCustomer (OID,PatientNo,SerialNo,NativeName,CRDate,LUDate,CRUser,LUUser,Customer_Type,DocumentType,CTSerialNo) values('" + cridSpace.ToString + "' ,'" + SqlText(OTHreader("PATIENT_NO")) + "' ,'" + crSerialNo.ToString + "',N'" + OTHreader("PAITENT_NAME").ToString.Replace("'", "''") + "', GETDATE() ,  GETDATE() ,'" + CurrentUser.Oid.ToString + "','" + CurrentUser.Oid.ToString + "',1,'" + documentId.ToString + "','" + crCTSerialNo.ToString + "')")

                                    End If
                                    ' The customer was inserted with raw SQL, so it is fetched
                                    ' through the session to get an object whose Oid can go into
                                    ' the invoice.
                                    ImportedCustomer = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("PatientNo = ?", OTHreader("PATIENT_NO").ToString))

                                Else
                                    ImportedCustomer = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("NativeName ='مريض طواريء'"))
                                End If
                                Dim BillDate As DateTime = DecimalToDate(OTHreader("BILL_DATE"))
                                ' The document header's SerialNo is the highest RMISDocHeader
                                ' SerialNo plus one; a computed 0 becomes 1.
                                Dim crSerialNo1 As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(RMISDocHeader), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                                If crSerialNo1 = 0 Then
                                    crSerialNo1 = crSerialNo1 + 1
                                End If
                                ' One generated key is shared by the RMISDocHeader row and the
                                ' invoice header inserted below. That shared key is how
                                ' AcceptImportedData reaches the invoice's document header by Oid.
                                Dim docheader As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                ' TempSerialNo 1 marks the document as imported but not approved;
                                ' it is what the unapproved check at the top of this handler
                                ' counts.
                                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISDocHeader (OID,SerialNo,TempSerialNo) values ('" + docheader.ToString + "','" + crSerialNo1.ToString + "',1)")
                                ' RTSerialNo counts only invoices of RInvoiceType 1, and ISNULL
                                ' makes the first one 1.
                                Dim CrSerialNoRMISRevenueInvoiceH As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from tblRMISRevenueInvoiceH where RInvoiceType = 1").ResultSet(0).Rows(0).Values(0))
                                CrSerialNoRMISRevenueInvoiceH = CrSerialNoRMISRevenueInvoiceH + 1
                                ' The patient invoice: its customer is the patient or fallback
                                ' customer, CustomerTotalAmount is the patient total, RInvoiceType
                                ' is 1, and the status is the one with SerialNo 4. Dates are
                                ' written as yyyy-MM-dd HH:mm:ss text of the date part, so the
                                ' time is always midnight. BILL_STATUS fills both BILL_STATUS and
                                ' EnumProperty.
                                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceH (OID,tblConfRMISRevenueInvoiceStatus,PatientNo,CareBillNo,BILL_STATUS,tblRMISCustomer,PayorNo,EventNo,InvoiceDate,CustomerTotalAmount,EnumProperty,Currency,CurrencyRate,LUDate,CRDate,LUUser,CRUser,RInvoiceType,BillTotalAmount,CustomerTotalDiscount,ImportedUser,ImportedDate,RTSerialNo) values('" + docheader.ToString + "','" + InvoiceStatus1.Oid.ToString + "','" + SqlText(OTHreader("PATIENT_NO")) + "','" + SqlText(OTHreader("BILL_NO")) + "','" + SqlText(OTHreader("BILL_STATUS")) + "','" + ImportedCustomer.Oid.ToString + "','" + SqlText(OTHreader("PAYOR_NO")) + "','" + SqlText(OTHreader("EVENT_NO")) + "','" + BillDate.Date.ToString("yyyy-MM-dd HH:mm:ss") + "','" + PatientAmount.ToString + "','" + SqlText(OTHreader("BILL_STATUS")) + "','" & CurrencyDefault1.Oid.ToString & "','" & CurrencyDefault1.RMISCurrencyRate.ToString & "', GETDATE() ,GETDATE() ,'" + ImportedVoucherUser.ToString + "','" + ImportedVoucherUser.ToString + "',1,'" + SqlText(OTHreader("BILL_TOTAL_VALUE")) + "','" + SqlText(OTHreader("PATIENT_TOTAL_DISCOUNT")) + "','" + CurrentUser.Oid.ToString + "'" + ", GETDATE(),'" + CrSerialNoRMISRevenueInvoiceH.ToString + "')")
                                Dim AdmissionDate As Date
                                Dim DisCahrgeDate As Date
                                ' Admission and discharge dates are optional in the source. Each
                                ' is written by a separate update only when present, so a missing
                                ' one stays as the insert left it.
                                If OTHreader("ADMISSION_DATE") Is DBNull.Value Then
                                Else
                                    AdmissionDate = DecimalToDate(OTHreader("ADMISSION_DATE"))
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblRMISRevenueInvoiceH set AdmissionDate = '" + AdmissionDate.Date.ToString("yyyy-MM-dd HH:mm:ss") + "' where Oid = '" + docheader.ToString + "'")
                                End If
                                If OTHreader("DISCHARGE_DATE") Is DBNull.Value Then
                                Else
                                    DisCahrgeDate = DecimalToDate(OTHreader("DISCHARGE_DATE"))
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblRMISRevenueInvoiceH set DisCahrgeDate = '" + DisCahrgeDate.Date.ToString("yyyy-MM-dd HH:mm:ss") + "' where Oid = '" + docheader.ToString + "'")
                                End If
                                ' The bill's lines are read in SERIAL_NO order; intloop numbers
                                ' only the lines actually inserted, starting at 1.
                                Dim inpstring As String = "select * from TS_BILL_DETAILS where bill_no = '" + SqlText(OTHreader("BILL_NO")) + "' order by SERIAL_NO"
                                Dim inpcmd As OracleCommand = New OracleCommand(inpstring, myConnection)
                                inpcmd.CommandType = CommandType.Text
                                Dim inpreader As OracleDataReader = inpcmd.ExecuteReader
                                Dim intloop As Integer = 1

                                While inpreader.Read

                                    Dim decDeptTotalAmount As Decimal = 0
                                    decDeptTotalAmount = 0
                                    If inpreader("SERVICE_TOTAL_AMT") Is DBNull.Value Then
                                        decDeptTotalAmount = 0
                                    Else
                                        decDeptTotalAmount = CDec(inpreader("SERVICE_TOTAL_AMT"))
                                    End If
                                    ' A line's DEPT_NO must match a tblRMISRevenue SerialNo; when
                                    ' none matches, reading its Oid in the next query fails.
                                    Dim DeptServicevalue As tblRMISRevenue = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo = ?", inpreader("DEPT_NO").ToString))
                                    Dim decServicePatientAmount As Decimal = 0
                                    Dim intSubRevenue As Integer
                                    decServicePatientAmount = 0
                                    If inpreader("SERVICE_PATIENT_AMT") Is DBNull.Value Then
                                        decServicePatientAmount = 0
                                    Else
                                        decServicePatientAmount = CDec(inpreader("SERVICE_PATIENT_AMT"))
                                    End If
                                    ' SUB_DEPT_NO must not be null here, since CInt of a DBNull
                                    ' throws.
                                    intSubRevenue = CInt(inpreader("SUB_DEPT_NO"))
                                    Dim Subrevenecount As Short
                                    ' The sub-revenue must exist under this line's revenue; this
                                    ' count decides between inserting the line and dropping the
                                    ' whole invoice.
                                    Subrevenecount = CShort(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select Count(Oid) from RMISRevenueSub where SerialNo = '" + intSubRevenue.ToString + "'and tblRMISRevenue = '" + DeptServicevalue.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                                    If Subrevenecount > 0 Then
                                        Dim SubRevneueServicevalue As RMISRevenueSub = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSub)(CriteriaOperator.Parse("SerialNo = ? and tblRMISRevenue = '" + DeptServicevalue.Oid.ToString + "'", inpreader("SUB_DEPT_NO").ToString))
                                        ' The patient line stores the patient's service amount as
                                        ' CustomerTotalAmount, the full line amount as
                                        ' ServiceTotalAmount, and the line amount times
                                        ' PetientRatio as CalculatedTotalAmount. A line of 50 with
                                        ' a 0.3 patient ratio gives 15.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceD (OID,SerialNo,BillNo, CustomerTotalAmount,tblRMISRevenueInvoiceH,RevenueName,LUDate,CRDate,LUUser,CRUser,tblRMISCustomer,SubRevenue,Currency,CurrencyRate,ServiceTotalAmount,ServiceDiscount,CalculatedTotalAmount) values (NEWID() ,'" + intloop.ToString + "','" + SqlText(inpreader("BILL_NO")) + "','" + decServicePatientAmount.ToString + "','" + docheader.ToString + "','" + DeptServicevalue.Oid.ToString + "', GETDATE() ,GETDATE() ,'" + ImportedVoucherUser.ToString + "','" + ImportedVoucherUser.ToString + "','" + ImportedCustomer.Oid.ToString + "','" + SubRevneueServicevalue.Oid.ToString + "','" & CurrencyDefault1.Oid.ToString & "','" & CurrencyDefault1.RMISCurrencyRate.ToString & "','" + decDeptTotalAmount.ToString + "','" + SqlText(inpreader("SERVICE_PATIENT_DISCOUNT")) + "','" + CType((decDeptTotalAmount * PetientRatio), Decimal).ToString + "')")
                                        intloop = intloop + 1
                                    Else
                                        ' One undefined sub-revenue drops the whole invoice. Its
                                        ' name is reported, and the lines inserted so far and any
                                        ' RMISDBDetail rows under this document number are
                                        ' deleted. The session transaction is committed, then the
                                        ' header and document header are deleted. Lines go before
                                        ' the header they point to, and Exit While leaves the
                                        ' remaining lines unread.
                                        NoImportedRevenue = NoImportedRevenue + Environment.NewLine + inpreader("SUB_DEPT_NAME")
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete tblRMISRevenueInvoiceD where tblRMISRevenueInvoiceH = '" + docheader.ToString + "'")
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISDBDetail where NoteNo = '" + crSerialNo1.ToString + "' and DocumentName ='RevenueInvoice' ")
                                        CType(View.ObjectSpace, XPObjectSpace).Session.CommitTransaction()
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete tblRMISRevenueInvoiceH  where oid = '" + docheader.ToString + "'")
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISDocHeader  where oid = '" + docheader.ToString + "'")
                                        Exit While
                                    End If
                                End While
                                ' The header is looked up again to learn whether it survived the
                                ' line loop. It is missing only when a line was rejected, so a
                                ' bill with no lines is still posted.
                                Dim OidRMISRevenueInvoiceH As tblRMISRevenueInvoiceH = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenueInvoiceH)(CriteriaOperator.Parse("Oid ='" + docheader.ToString + "'"))
                                If Not IsNothing(OidRMISRevenueInvoiceH) Then

                                    ' The stored procedure receives the importing user, the
                                    ' invoice's SerialNo and Oid, and the patient part of any
                                    ' header/line difference; its result is not used.
                                    Dim res As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISHospitalInPInvoiceIntoRMISDBDetail", New OperandValue(ImportedVoucherUser), New OperandValue(OidRMISRevenueInvoiceH.SerialNo), New OperandValue(OidRMISRevenueInvoiceH.Oid), New OperandValue(PartPatientAmount))
                                    ' VoucherType 1 records the bill number as imported.
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into IMPORTED_DATA (Oid,VoucherNo,CRUser,CRDate,VoucherType) values (NEWID(),'" + SqlText(OTHreader("BILL_NO")) + "','" + CurrentUser.Oid.ToString + "',GETDATE(),1)")
                                    ' Flagging the bill in Oracle with today's yyyyMMdd keeps the
                                    ' header query from selecting it again. The flag is set as
                                    ' soon as either of the bill's invoices is posted.
                                    Dim UpdateStatus As Integer = CInt(New OracleCommand("Update TS_BILL_HEADER set IMPORTED_FLAG = 1,IMPORTED_DATE = '" + strDate.ToString + "'where  BILL_NO ='" + SqlText(OTHreader("BILL_NO")) + "'", myConnection).ExecuteScalar())

                                End If

                            End If


                            ' The payor pass runs for any payor number other than 1, including 0
                            ' for a bill with no payor.
                            If (PayorNo <> 1) Then
                                Dim ImportedCustomer As tblRMISCustomer = Nothing

                                ' The patient customer is created here too when missing, so it
                                ' exists even for a bill whose patient share is zero.
                                If IsDBNull(OTHreader("PATIENT_NO")) = False Then

                                    Dim PatientCollectionSource As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(tblRMISCustomer))

                                    PatientCollectionSource.Criteria.Add("PatientNo", CriteriaOperator.Parse("PatientNo = ?", OTHreader("PATIENT_NO")))
                                    Dim PatientCollectionSourceCount As Integer = PatientCollectionSource.GetCount()

                                    If PatientCollectionSourceCount = 0 Then
                                        Dim documentId As System.Guid = (CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISDocumentsTypes)(CriteriaOperator.Parse("SerialNo = 1"))).Oid
                                        Dim cridSpace As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                        Dim crSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                                        If crSerialNo = 0 Then
                                            crSerialNo = crSerialNo + 1
                                        End If
                                        Dim crCTSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(CTSerialNo)"), CriteriaOperator.Parse("Customer_Type = 1")) + 1
                                        If crCTSerialNo = 0 Then
                                            crCTSerialNo = crCTSerialNo + 1
                                        End If
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISCustomer (OID,PatientNo,SerialNo,NativeName,CRDate,LUDate,CRUser,LUUser,Customer_Type,DocumentType,CTSerialNo) values('" + cridSpace.ToString + "' ,'" + SqlText(OTHreader("PATIENT_NO")) + "' ,'" + crSerialNo.ToString + "',N'" + OTHreader("PAITENT_NAME").ToString.Replace("'", "''") + "', GETDATE() ,  GETDATE() ,'" + CurrentUser.Oid.ToString + "','" + CurrentUser.Oid.ToString + "',1,'" + documentId.ToString + "','" + crCTSerialNo.ToString + "')")

                                    End If
                                End If

                                'Payor
                                If PayorAmount <> 0 Then
                                    ' The payor invoice is created only when the payor owes
                                    ' something, and is tied to a Customer_Type 2 customer found
                                    ' or created by PayorNo.
                                    Dim ImportedPayor As tblRMISCustomer = Nothing
                                    Dim PayorCollectionSource As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(tblRMISCustomer))
                                    ' Payors are matched on PayorNo alone, written into the
                                    ' criteria as a number.
                                    PayorCollectionSource.Criteria.Add("PayorNo", CriteriaOperator.Parse("PayorNo = " + PayorNo.ToString))
                                    Dim PayorCollectionSourceCount As Integer = PayorCollectionSource.GetCount()

                                    If PayorCollectionSourceCount = 0 Then
                                        Dim crSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                                        If crSerialNo = 0 Then
                                            crSerialNo = crSerialNo + 1
                                        End If
                                        Dim cridSpace As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                        ' Payor customers are Customer_Type 2 and numbered in
                                        ' their own CTSerialNo sequence.
                                        Dim crCTSerialNo As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISCustomer), CriteriaOperator.Parse("MAX(CTSerialNo)"), CriteriaOperator.Parse("Customer_Type = 2")) + 1
                                        If crCTSerialNo = 0 Then
                                            crCTSerialNo = crCTSerialNo + 1
                                        End If
                                        ' The payor customer takes its name from PAYOR_NAME and is
                                        ' given no document type.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISCustomer (OID,PayorNo,SerialNo,NativeName,LUDate,CRDate,LUUser,CRUser,Customer_Type,CTSerialNo) values('" + cridSpace.ToString + "' ,'" + PayorNo.ToString + "' ,'" + crSerialNo.ToString + "' ,N'" + OTHreader("PAYOR_NAME").ToString.Replace("'", "''") + "' , GETDATE() ,GETDATE() ,'" + CurrentUser.Oid.ToString + "','" + CurrentUser.Oid.ToString + "',2,'" + crCTSerialNo.ToString + "')")
                                    End If
                                    ImportedPayor = View.ObjectSpace.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("PayorNo =" + PayorNo.ToString))

                                    ' For the payor invoice, the document header's SerialNo is the
                                    ' highest invoice-header SerialNo plus one, not the highest
                                    ' RMISDocHeader SerialNo used in the patient pass.
                                    Dim CrSerialNoRMISRevenueInvoiceH As Integer = CType(View.ObjectSpace, XPObjectSpace).Session.Evaluate(GetType(tblRMISRevenueInvoiceH), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()) + 1
                                    If CrSerialNoRMISRevenueInvoiceH = 0 Then
                                        CrSerialNoRMISRevenueInvoiceH = CrSerialNoRMISRevenueInvoiceH + 1
                                    End If
                                    Dim BillDate As DateTime = DecimalToDate(OTHreader("BILL_DATE").ToString)
                                    Dim OidInsertedDocHeader As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISDocHeader (OID,SerialNo,TempSerialNo) values ('" + OidInsertedDocHeader.ToString + "','" + CrSerialNoRMISRevenueInvoiceH.ToString + "',1)")
                                    ' RTSerialNo is read again after the patient invoice was
                                    ' inserted, so a bill's two invoices get consecutive numbers.
                                    ' With a maximum of 40, the patient invoice is 41 and the
                                    ' payor invoice 42.
                                    Dim crSerialNoRI As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from tblRMISRevenueInvoiceH where RInvoiceType = 1").ResultSet(0).Rows(0).Values(0))
                                    crSerialNoRI = crSerialNoRI + 1
                                    ' The payor invoice mirrors the patient one but uses the payor
                                    ' customer, PAYOR_TOTAL_VALUE as CustomerTotalAmount and
                                    ' PAYOR_TOTAL_DISCOUNT as the discount.
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceH (OID,tblConfRMISRevenueInvoiceStatus,PatientNo,CareBillNo,BILL_STATUS,tblRMISCustomer,PayorNo,EventNo,InvoiceDate,CustomerTotalAmount,EnumProperty,Currency,CurrencyRate,LUDate,CRDate,LUUser,CRUser,RInvoiceType,BillTotalAmount,CustomerTotalDiscount,ImportedUser,ImportedDate ,RTSerialNo) values('" + OidInsertedDocHeader.ToString + "','" + InvoiceStatus1.Oid.ToString + "','" + SqlText(OTHreader("PATIENT_NO")) + "','" + SqlText(OTHreader("BILL_NO")) + "','" + SqlText(OTHreader("BILL_STATUS")) + "','" + ImportedPayor.Oid.ToString + "','" + SqlText(OTHreader("PAYOR_NO")) + "','" + SqlText(OTHreader("EVENT_NO")) + "','" + BillDate.Date.ToString("yyyy-MM-dd HH:mm:ss") + "','" + SqlText(OTHreader("PAYOR_TOTAL_VALUE")) + "','" + SqlText(OTHreader("BILL_STATUS")) + "','" & CurrencyDefault1.Oid.ToString & "','" & CurrencyDefault1.RMISCurrencyRate.ToString & "', GETDATE() ,GETDATE() ,'" + ImportedVoucherUser.ToString + "','" + ImportedVoucherUser.ToString + "',1,'" + SqlText(OTHreader("BILL_TOTAL_VALUE")) + "','" + SqlText(OTHreader("PAYOR_TOTAL_DISCOUNT")) + "','" + CurrentUser.Oid.ToString + "'" + " , GETDATE(),'" + crSerialNoRI.ToString + "')")

                                    Dim admissionDateRI As Date
                                    Dim DischargeDateRI As Date
                                    If OTHreader("ADMISSION_DATE") Is DBNull.Value Then
                                    Else
                                        admissionDateRI = DecimalToDate(OTHreader("ADMISSION_DATE"))
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblrmisRevenueinvoiceh set AdmissionDate = '" + admissionDateRI.Date.ToString("yyyy-MM-dd HH:mm:ss") + "' where Oid = '" + OidInsertedDocHeader.ToString + "'")
                                    End If

                                    If OTHreader("DISCHARGE_DATE") Is DBNull.Value Then
                                    Else
                                        DischargeDateRI = DecimalToDate(OTHreader("DISCHARGE_DATE"))
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblrmisRevenueinvoiceh set DisCahrgeDate = '" + DischargeDateRI.Date.ToString("yyyy-MM-dd HH:mm:ss") + "' where Oid = '" + OidInsertedDocHeader.ToString + "'")
                                    End If
                                    Dim inpstringRI As String = "select * from TS_BILL_DETAILS where bill_no = '" + SqlText(OTHreader("BILL_NO")) + "' order by Serial_no"
                                    Dim inpcmdRI As OracleCommand = New OracleCommand(inpstringRI, myConnection)
                                    inpcmdRI.CommandType = CommandType.Text
                                    Dim inpreaderRI As OracleDataReader = inpcmdRI.ExecuteReader
                                    Dim intloopRI As Integer = 1

                                    ' Each line is copied again for the payor, with the payor's
                                    ' service amount and discount and with nulls counting as 0.
                                    While inpreaderRI.Read
                                        Dim decDeptTotalAmountRI As Decimal = 0
                                        decDeptTotalAmountRI = 0

                                        Dim decServicePayor As Decimal = 0
                                        decServicePayor = 0

                                        Dim decServicePayorDiscount As Decimal = 0
                                        decServicePayorDiscount = 0

                                        Dim DeptServicevalue As tblRMISRevenue = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo = ?", inpreaderRI("DEPT_NO").ToString))
                                        If inpreaderRI("SERVICE_PAYOR_AMT") Is DBNull.Value Then
                                            decServicePayor = 0
                                        Else
                                            decServicePayor = CDec(inpreaderRI("SERVICE_PAYOR_AMT"))
                                        End If

                                        If inpreaderRI("SERVICE_PAYOR_DISCOUNT") Is DBNull.Value Then
                                            decServicePayorDiscount = 0
                                        Else
                                            decServicePayorDiscount = CDec(inpreaderRI("SERVICE_PAYOR_DISCOUNT"))
                                        End If

                                        Dim intSubRevenue As Integer = CInt(inpreaderRI("SUB_DEPT_NO"))

                                        If inpreaderRI("SERVICE_TOTAL_AMT") Is DBNull.Value Then
                                            decDeptTotalAmountRI = 0
                                        Else
                                            decDeptTotalAmountRI = CDec(inpreaderRI("SERVICE_TOTAL_AMT"))
                                        End If

                                        Dim Subrevenecount As Short
                                        Subrevenecount = CShort(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select Count(Oid) from RMISRevenueSub where SerialNo = '" + SqlText(inpreaderRI("SUB_DEPT_NO")) + "'and tblRMISRevenue = '" + DeptServicevalue.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                                        If Subrevenecount > 0 Then
                                            Dim SubRevneueServicevalue As RMISRevenueSub = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSub)(CriteriaOperator.Parse("SerialNo = ? and tblRMISRevenue = '" + DeptServicevalue.Oid.ToString + "'", inpreaderRI("SUB_DEPT_NO").ToString))
                                            ' CalculatedTotalAmount uses PayorRatio here, so a
                                            ' line of 50 with a ratio of 0.7 gives 35.
                                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceD (OID,SerialNo,BillNo, CustomerTotalAmount,tblRMISRevenueInvoiceH,RevenueName,LUDate,CRDate,LUUser,CRUser,tblRMISCustomer,SubRevenue,Currency,CurrencyRate,ServiceTotalAmount,ServiceDiscount,CalculatedTotalAmount) values (NEWID() ,'" + intloopRI.ToString + "','" + SqlText(inpreaderRI("BILL_NO")) + "','" + decServicePayor.ToString + "','" + OidInsertedDocHeader.ToString + "','" + DeptServicevalue.Oid.ToString + "', GETDATE() ,GETDATE() ,'" + ImportedVoucherUser.ToString + "','" + ImportedVoucherUser.ToString + "','" + ImportedPayor.Oid.ToString + "','" + SubRevneueServicevalue.Oid.ToString + "','" & CurrencyDefault1.Oid.ToString & "','" & CurrencyDefault1.RMISCurrencyRate.ToString & "','" + decDeptTotalAmountRI.ToString + "','" + decServicePayorDiscount.ToString + "','" + CType((decDeptTotalAmountRI * PayorRatio), Decimal).ToString + "')")
                                            intloopRI = intloopRI + 1
                                        Else
                                            ' An undefined sub-revenue drops the payor invoice in
                                            ' the same way, deleting its lines, header and
                                            ' document header in that order.
                                            NoImportedRevenue = NoImportedRevenue + Environment.NewLine + inpreaderRI("SUB_DEPT_NAME")
                                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete tblRMISRevenueInvoiceD where tblRMISRevenueInvoiceH = '" + OidInsertedDocHeader.ToString + "'")
                                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete tblRMISRevenueInvoiceH  where oid = '" + OidInsertedDocHeader.ToString + "'")
                                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISDocHeader  where oid = '" + OidInsertedDocHeader.ToString + "'")
                                            Exit While
                                        End If
                                    End While
                                    ' As in the patient pass, the header still exists only when
                                    ' every line was accepted.
                                    Dim OidRMISRevenueInvoiceH As tblRMISRevenueInvoiceH = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenueInvoiceH)(CriteriaOperator.Parse("Oid ='" + OidInsertedDocHeader.ToString + "'"))
                                    If Not IsNothing(OidRMISRevenueInvoiceH) Then

                                        ' The payor's part of any header/line difference is passed
                                        ' here instead of the patient's.
                                        Dim res As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISHospitalInPInvoiceIntoRMISDBDetail", New OperandValue(ImportedVoucherUser), New OperandValue(OidRMISRevenueInvoiceH.SerialNo), New OperandValue(OidRMISRevenueInvoiceH.Oid), New OperandValue(PartPayorAmount))
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into IMPORTED_DATA (Oid,VoucherNo,CRUser,CRDate,VoucherType) values (NEWID(),'" + SqlText(OTHreader("BILL_NO")) + "','" + CurrentUser.Oid.ToString + "',GETDATE(),1)")
                                        Dim UpdateStatus1 As Integer = CInt(New OracleCommand("Update TS_BILL_HEADER set IMPORTED_FLAG = 1,IMPORTED_DATE = '" + strDate.ToString + "'where  BILL_NO ='" + SqlText(OTHreader("BILL_NO")) + "'", myConnection).ExecuteScalar())

                                    End If

                                End If

                            End If
                        End If
                        ' The bar steps once per bill that passed the flag check, whether or not
                        ' any invoice came out of it.
                        ProgressBar.PerformStep()
                        ProgressBar.Update()
                    End If
                End While
                NewForm.Close()
                NewForm.Dispose()
                ' Undefined sub-revenue names are listed once, after the loop, one per line.
                If Not String.IsNullOrEmpty(NoImportedRevenue) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("  : لم يتم إستيراد الفواتير التيي تتضمن الإيرادات التالية لانها غير معرفة في النظام  " + Environment.NewLine + NoImportedRevenue)
                End If

            End If
            Finally
                ' Finally closes the Oracle connection whether the loop finishes or throws.
                myConnection.Close()
            End Try

            ' The new rows were written with raw SQL, so the object space is refreshed and the
            ' refresh action run to show them in the view.
            View.ObjectSpace.Refresh()
            Frame.GetController(Of RefreshController).RefreshAction.DoExecute()
            Dim AllMessages As String = strMessageCancelledInvoices + strMessageImpotredInvoices + ImportedInvoices + ImportedVouchers + ConnectionStringFailed
            If Not String.IsNullOrEmpty(AllMessages) Then
                AllMessages = ""
                If Not String.IsNullOrEmpty(strMessageCancelledInvoices) Then
                    AllMessages = "Cancelled Vouchers : " + strMessageCancelledInvoices + Environment.NewLine
                End If

                If Not String.IsNullOrEmpty(strMessageImpotredInvoices) Then
                    AllMessages = AllMessages + "Cancelled Invoices : " + strMessageImpotredInvoices + Environment.NewLine
                End If
                If Not String.IsNullOrEmpty(ImportedInvoices) Then
                    AllMessages = AllMessages + "Import Invoices : " + ImportedInvoices + Environment.NewLine
                End If
                If Not String.IsNullOrEmpty(ImportedVouchers) Then
                    AllMessages = AllMessages + "Import Vouchers : " + ImportedVouchers + Environment.NewLine
                End If
                If Not String.IsNullOrEmpty(ConnectionStringFailed) Then
                    AllMessages = AllMessages + "Connection String :" + ConnectionStringFailed
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show(AllMessages, "خطأ", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If
    End Sub
    Private Sub ImportRevenuesButton(sender As Object, e As EventArgs)
        importForm.Dispose()
        importForm.Close()
        Dim provider As XPObjectSpaceProvider = New XPObjectSpaceProvider(Application.ConnectionString, Application.Connection)
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim ImportedDateFrom As Decimal = 0
        Dim ImportedDateTo As Decimal = 0
        ImportedDateFrom = DateToDecimal(dateTime1.Value)
        ImportedDateTo = DateToDecimal(dateTime2.Value)
        Dim ImportedData As SelectStatementResultRow = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select DateSource ,UserName , Password from RMIS_Settings ").ResultSet(0).Rows(0)
        Dim connString As String = "Data Source= '" + ImportedData.Values(0).ToString + "'; " + "User Id='" + ImportedData.Values(1).ToString + "';" + "Password='" + ImportedData.Values(2).ToString + "';"
        Dim myConnection As New OracleConnection(connString)
        myConnection.Open()
    End Sub


    ''' <summary>
    ''' Approves imported data by moving TempSerialNo from 1 to 2 for two sets of rows. The first is
    ''' document headers whose Oid belongs to a revenue invoice of RInvoiceType 1 or 2; the second
    ''' is receipt vouchers of ReceiptType 5. Other rows still at 1 are left as they are.
    ''' </summary>
    Private Sub AcceptImportedData_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles AcceptImportedData.Execute
        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDocHeader set TempSerialNo = 2 where TempSerialNo = 1 and Oid in (Select Oid from tblRMISRevenueInvoiceh where (RInvoiceType = 2 Or RInvoiceType = 1))")
        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISReceiptVoucherH set TempSerialNo = 2 where TempSerialNo = 1 and ReceiptType = 5")
        DevExpress.XtraEditors.XtraMessageBox.Show("تم إعتماد البيانات بنجاح")
        Frame.GetController(Of RefreshController).RefreshAction.DoExecute()


    End Sub

    ''' <summary>
    ''' Handler of ImportRVPreviousPaid; it shows the same date dialog as the hospital import only
    ''' after two checks. It refuses when an active agreement (AgreementStatus 1) has no
    ''' AgreementNo. It also refuses while prepaid invoices (RInvoiceType 5) or receipt vouchers
    ''' (ReceiptType 2, SerialNo 0) sit at the status whose SerialNo is 0, the unapproved state
    ''' handled by AcceptBillsPreviosPaid and CancelImport.
    ''' </summary>
    Private Sub ImportRVPreviousPaid_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles ImportRVPreviousPaid.Execute
        Dim CountRevenues As Integer = 0
        Dim CountRevenueInvoice As Integer = 0
        Dim CountReceiptVoucher As Integer = 0
        CountRevenues = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select count(oid) from BIS_PREPAYMENT_AGREEMENTS where AgreementStatus = 1 and AgreementNo Is null").ResultSet(0).Rows(0).Values(0))
        If CountRevenues <> 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("يوجد بعض إشتراكات الدفع المسبق غير مرتبطة ببيانات نظام الإيرادات")
        Else
            ' The status with SerialNo 0 must exist; its Oid filters the receipt-voucher count.
            Dim Piv2 As tblConfRMISReceiptVoucherStatus = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = 0"))

            CountRevenueInvoice = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select count(oid) from tblRMISRevenueInvoiceH where Oid In (Select Oid from tblRMISRevenueInvoiceH where tblConfRMISRevenueInvoiceStatus = (Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) and RInvoiceType = 5 )").ResultSet(0).Rows(0).Values(0))
            CountReceiptVoucher = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select count(oid) from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus ='" + Piv2.Oid.ToString + "' and ReceiptType = 2 and SerialNo = 0").ResultSet(0).Rows(0).Values(0))
            If CountRevenueInvoice > 0 Or CountReceiptVoucher > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب اعتماد البيانات المستوردة اولاً")
            Else
                ' The dialog is built exactly as in ImportReceiptVouchers_Execute, and
                ' Form_Loading picks the OK handler from the view.
                importForm = New Form()
                importForm.BackColor = Color.LightCyan
                importForm.FormBorderStyle = FormBorderStyle.FixedDialog
                importForm.Text = "استيراد سندات قبض"
                importForm.ShowIcon = False
                importForm.Size = New System.Drawing.Size(350, 170)
                importForm.StartPosition = FormStartPosition.CenterScreen
                AddHandler importForm.Load, AddressOf Form_Loading
                importForm.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' OK handler for the prepayment import. It runs consistency checks, then reads the ABN_FATURA
    ''' rows in range and skips any FATURA_ID already in IMPORTED_DATA. Each detail line becomes
    ''' either a provisional prepaid invoice or, when its revenue is not flagged RVAndInvoice, a
    ''' provisional receipt voucher linked to the customer's open debts. Subscription numbers that
    ''' cannot be imported are collected and reported at the end.
    ''' </summary>
    Private Sub PreviousPaidRV(sender As Object, e As EventArgs)


        importForm.Close()
        ' Collects the ABONE_ID values that could not be imported, comma-separated, for the final
        ' message.
        Dim ImportedReaminder As String = ""
        'PrePayment Company
        Dim ImportedData As SelectStatementResultRow = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select DateSource ,UserName , Password ,PrePaymentCompany from RMIS_Settings ").ResultSet(0).Rows(0)
        ' The whole import runs only when PrePaymentCompany is 1; any other value ends the handler
        ' silently after the dialog has closed.
        If ImportedData.Values(3) = 1 Then

            Dim connString As String = "Data Source= '" + ImportedData.Values(0).ToString + "'; " + "User Id='" + ImportedData.Values(1).ToString + "';" + "Password='" + ImportedData.Values(2).ToString + "';"

            Dim myConnection As New OracleConnection(connString)

            myConnection.Open()
            Try


            ' Active ABN_ABONE rows (ABONE_DURUM 'A') are compared with IMPORTED_DATA rows of
            ' VoucherType 2; more active rows than imported ones stops the import.
            Dim CountCustomersImported As Integer = CInt((New OracleCommand("select count(ABONE_ID) from ABN_ABONE  where ABONE_DURUM = 'A'", myConnection).ExecuteScalar()))
            Dim CountVouchersImported As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Count(VoucherNo),0) from IMPORTED_DATA where VoucherType= 2").ResultSet(0).Rows(0).Values(0))
            ' Active agreements still without an AgreementNo also stop it, as in the check made
            ' before the dialog.
            Dim CountVouchers As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(*) from BIS_PREPAYMENT_AGREEMENTS where AgreementNo IS NULL and AgreementStatus = 1").ResultSet(0).Rows(0).Values(0))
            If CountCustomersImported > CountVouchersImported Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يوجد بعض الإشتراكات معرفة في نظام الدفع المسبق و غير مستوردة")
            ElseIf CountVouchers > 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يوجد بعض الإشتراكات غير مرتبطة مع رقم الإشتراك في نظام الإيرادات")
            Else
                Dim CurrentUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser = CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)

                ' Here the range bounds go to Oracle as dd/MM/yyyy text, compared with TRUNC of
                ' KAYIT_TARIH. Only rows with FATURA_DURUM 'E' are read, oldest first.
                Dim str1 As String = "select * from ABN_FATURA where TRUNC(KAYIT_TARIH) >='" + dateTime1.Value.ToString("dd/MM/yyyy") + "' and TRUNC(KAYIT_TARIH) <='" + dateTime2.Value.ToString("dd/MM/yyyy") + "' AND FATURA_DURUM = 'E' order by KAYIT_TARIH"
                Dim cmd1 As OracleCommand = New OracleCommand(str1, myConnection)
                cmd1.CommandType = CommandType.Text
                Dim reader1 As OracleDataReader = cmd1.ExecuteReader
                ' The count with the same filter becomes the bar's Maximum. No caption handler is
                ' attached here, so the bar shows its default percent text.
                Dim TotalInvoicesCount As Integer = CInt((New OracleCommand("select count(FATURA_ID) from ABN_FATURA where TRUNC(KAYIT_TARIH) >='" + dateTime1.Value.ToString("dd/MM/yyyy") + "' and TRUNC(KAYIT_TARIH) <='" + dateTime2.Value.ToString("dd/MM/yyyy") + "' AND FATURA_DURUM = 'E'", myConnection).ExecuteScalar()))
                Dim NewForm As Form = New Form()
                NewForm.Size = New System.Drawing.Size(300, 25)
                NewForm.FormBorderStyle = FormBorderStyle.None
                Dim ProgressBar As New DevExpress.XtraEditors.ProgressBarControl
                ProgressBar.Name = "ProgressBar"

                ' //set LookAndFeel
                ProgressBar.Properties.LookAndFeel.SkinName = "Money Twins"
                ProgressBar.Properties.LookAndFeel.UseDefaultLookAndFeel = False
                ' //set progress bar color 
                ProgressBar.Properties.EndColor = System.Drawing.Color.Red
                ProgressBar.Properties.Appearance.Font = New System.Drawing.Font(ProgressBar.Properties.Appearance.Font, System.Drawing.FontStyle.Bold)
                ProgressBar.Properties.ShowTitle = True
                ProgressBar.TabIndex = 2
                ProgressBar.Properties.PercentView = True
                NewForm.Controls.Add(ProgressBar)
                ProgressBar.Dock = DockStyle.Fill
                NewForm.StartPosition = FormStartPosition.CenterScreen
                NewForm.Show()
                ProgressBar.Properties.Maximum = TotalInvoicesCount
                ' The default currency's RMISCurrencyRate converts source amounts into local
                ' amounts throughout the loop.
                Dim CurrencyDefault As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = 1"))


                ' Counts headers not yet recorded in IMPORTED_DATA. It only chooses between the
                ' result messages at the end, and it rises even when every line of the header is
                ' skipped.
                Dim TotalVoucherImported As Integer = 0
                Dim NewSerialImportedVoucher As String = ""

                While reader1.Read
                    ' A FATURA_ID already recorded with VoucherType 1 was imported before and is
                    ' skipped without a message.
                    Dim CheckessCount As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Count(VoucherNo),0) from IMPORTED_DATA where VoucherNo ='" + SqlText(reader1("FATURA_ID")) + "' and VoucherType= 1").ResultSet(0).Rows(0).Values(0))
                    If CheckessCount = 0 Then
                        TotalVoucherImported = TotalVoucherImported + 1
                        Dim ExistCustomer As tblRMISCustomer
                        ' The customer comes from the agreement whose SystemAgreementNo equals the
                        ' header's ABONE_ID; with no such agreement, Rows(0) throws. Comparing the
                        ' Guid with Nothing tests it against Guid.Empty.
                        Dim CusotmerSystem As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Customer from BIS_PREPAYMENT_AGREEMENTS where SystemAgreementNo = '" + SqlText(reader1("ABONE_ID")) + "'").ResultSet(0).Rows(0).Values(0), System.Guid)
                        If Not CusotmerSystem = Nothing Then
                            ExistCustomer = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid= '" + CusotmerSystem.ToString + "'"))
                            ' The agreement's AgreementNo is written on each prepaid invoice line.
                            Dim AGREEMENTNOSYSTEM As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select AgreementNo from BIS_PREPAYMENT_AGREEMENTS where SystemAgreementNo = '" + SqlText(reader1("ABONE_ID")) + "'").ResultSet(0).Rows(0).Values(0), System.Guid)
                            Dim defCurrencyPrepaid As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = 1"))
                            Dim FaturaDetailReader As String = "select * from ABN_FATURA_DETAY where FATURA_ID = '" + SqlText(reader1("FATURA_ID")) + "'"
                            Dim FaturaDetailCmd As OracleCommand = New OracleCommand(FaturaDetailReader, myConnection)
                            FaturaDetailCmd.CommandType = CommandType.Text
                            Dim FaturaDetailReader1 As OracleDataReader = FaturaDetailCmd.ExecuteReader
                            While FaturaDetailReader1.Read
                                ' VEZNE_KOD maps to a UserAccount through PrePaymentNo. Its
                                ' UserName Oid is stored as PrePayCreateUser, so the account must
                                ' exist.
                                Dim PaymentUser As UserAccount = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of UserAccount)(CriteriaOperator.Parse("PrePaymentNo = ?", reader1("VEZNE_KOD").ToString))
                                ' Each line's HIZMET_KOD must match a tblRMISRevenue PrePaymentNo;
                                ' a line without a match is skipped with no message and no
                                ' progress step.
                                Dim CountCustomers As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) from tblRMISRevenue where PrePaymentNo = '" + SqlText(FaturaDetailReader1("HIZMET_KOD")) + "'").ResultSet(0).Rows(0).Values(0))
                                If CountCustomers > 0 Then
                                    Dim CustomerSystem As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Oid from tblRMISRevenue where PrePaymentNo = '" + SqlText(FaturaDetailReader1("HIZMET_KOD")) + "'").ResultSet(0).Rows(0).Values(0), System.Guid)
                                    ' RVAndInvoice on the revenue decides the path: True creates a
                                    ' provisional invoice, False a provisional receipt voucher
                                    ' applied to existing debts.
                                    Dim RVAndInvoice As Boolean = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select RVAndInvoice from tblRMISRevenue where PrePaymentNo = '" + SqlText(FaturaDetailReader1("HIZMET_KOD")) + "'").ResultSet(0).Rows(0).Values(0), Boolean)
                                    ' Provisional headers take one less than the smallest
                                    ' TempSerialNo in RMISDocHeader, so a minimum of -3 gives -4.
                                    ' The invoice path also uses this value as SerialNo, which is
                                    ' how AcceptBillsPreviosPaid's SerialNo < 0 filter finds these
                                    ' invoices.
                                    Dim CrSerialNoRMISRevenueInvoiceH As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Min(TempSerialNo) from RMISDOCHeader").ResultSet(0).Rows(0).Values(0))
                                    CrSerialNoRMISRevenueInvoiceH = CrSerialNoRMISRevenueInvoiceH - 1
                                    If RVAndInvoice = True Then
                                        Dim OidInsertedDocHeader As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                        Dim invoiceCreateDatePrepaid As Date = CDate(reader1("KAYIT_TARIH"))
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISDOCHeader(Oid,TempSerialNo,SerialNo) values ('" + OidInsertedDocHeader.ToString + "','" + CrSerialNoRMISRevenueInvoiceH.ToString + "','" + CrSerialNoRMISRevenueInvoiceH.ToString + "')")
                                        ' The invoice header is RInvoiceType 5 at the status with
                                        ' SerialNo 0, with FATURA_ID as CareBillNo. TotalAmount is
                                        ' the header's TUTAR, while the line below takes the
                                        ' detail's TUTAR. Each accepted detail line gets its own
                                        ' header, document header and IMPORTED_DATA row.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceH (OID,tblConfRMISRevenueInvoiceStatus,tblRMISCustomer,InvoiceDate,TotalAmount,EnumProperty,Currency,CurrencyRate,CRDate,CRUser,RInvoiceType,CareBillNo,PrePayCreateUser) values('" + OidInsertedDocHeader.ToString + "',(Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) ,'" + CusotmerSystem.ToString + "','" + invoiceCreateDatePrepaid.Date.ToString("yyyy-MM-dd HH:mm:ss") + "' ,'" + SqlText(reader1("TUTAR")) + "',3,'" + defCurrencyPrepaid.Oid.ToString + "','" + CurrencyDefault.RMISCurrencyRate.ToString + "',GETDATE(),'" + CurrentUser.Oid.ToString + "',5,'" + SqlText(reader1("FATURA_ID")) + "','" + PaymentUser.UserName.Oid.ToString + "')")
                                        ' LocalCrAmount is the detail TUTAR times the default
                                        ' rate, so 100 at a rate of 1.5 gives 150.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into tblRMISRevenueInvoiceD (OID,tblRMISRevenueInvoiceH,SerialNo,LocalCrAmount,RevenueTotalAmount,RevenueName,Currency,CurrencyRate,AGREEMENTNO) values( NEWID(),'" + OidInsertedDocHeader.ToString + "','" + SqlText(FaturaDetailReader1("SIRA_NO")) + "','" + (FaturaDetailReader1("TUTAR") * CurrencyDefault.RMISCurrencyRate).ToString + "','" + SqlText(FaturaDetailReader1("TUTAR")) + "','" + CustomerSystem.ToString + "','" + defCurrencyPrepaid.Oid.ToString + "','" + CurrencyDefault.RMISCurrencyRate.ToString + "','" + AGREEMENTNOSYSTEM.ToString + "')")
                                        ' The FATURA_ID is recorded with VoucherType 1, the type
                                        ' the skip check above looks for.
                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into IMPORTED_DATA (Oid,VoucherNo,CRUser,CRDate,VoucherType) values (NEWID(),'" + SqlText(reader1("FATURA_ID")) + "','" + CurrentUser.Oid.ToString + "',GETDATE(),1 )")
                                        ProgressBar.PerformStep()
                                        ProgressBar.Update()
                                    Else
                                        Dim invoiceCreateDatePrepaid As Date = CDate(reader1("KAYIT_TARIH"))
                                        Dim OidReceiptVoucherH As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select NEWID() ").ResultSet(0).Rows(0).Values(0), System.Guid)
                                        ' A receipt voucher needs an RMIS_Agreements row tying
                                        ' this subscription, revenue and customer together;
                                        ' without one, the ABONE_ID is added to the list.
                                        Dim CountCustomersReceiptVRItemsCount As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) from RMIS_Agreements where SystemAgreementNo = '" + SqlText(reader1("ABONE_ID")) + "' and REVENUE = '" + CustomerSystem.ToString + "' and RMIS_CUSTOMER = '" + ExistCustomer.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                                        If CountCustomersReceiptVRItemsCount <> 0 Then
                                            Dim AgreementVoucher As System.Guid = CType(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Oid from RMIS_Agreements where SystemAgreementNo = '" + SqlText(reader1("ABONE_ID")) + "' and REVENUE = '" + CustomerSystem.ToString + "' and RMIS_CUSTOMER = '" + ExistCustomer.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0), System.Guid)
                                            If Not AgreementVoucher = Nothing Then
                                                ' Open debts are the customer's RMISDBDetail debit
                                                ' rows for this revenue and agreement. They must
                                                ' have InvoiceStatus 1 or 2 and one of three
                                                ' document names, and are sorted oldest NoteDate
                                                ' first.
                                                Dim ReceiptVoucherPrepaid As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(RMISDBDetail))
                                                ReceiptVoucherPrepaid.BeginUpdateCriteria()
                                                ReceiptVoucherPrepaid.Criteria.Add("Criteria1", CriteriaOperator.Parse("customerNo='" & ExistCustomer.SerialNo & "' And (InvoiceStatus = 1 Or InvoiceStatus = 2) And RevenueName = '" + CustomerSystem.ToString + "' And TransactionType='D' And ( DocumentName ='Revenue Invoice' Or DocumentName = 'Openning Voucher' OR DocumentName = 'Debit Note') and AgreementNo ='" + AgreementVoucher.ToString + "'"))
                                                ReceiptVoucherPrepaid.EndUpdateCriteria()
                                                ReceiptVoucherPrepaid.Sorting.Add(New SortProperty("NoteDate", DevExpress.Xpo.DB.SortingDirection.Ascending))
                                                Dim ReceiptVoucherPrepaidCount As Integer = ReceiptVoucherPrepaid.GetCount()
                                                If ReceiptVoucherPrepaidCount = 0 Then
                                                    ImportedReaminder = ImportedReaminder + " , " + reader1("ABONE_ID").ToString
                                                Else
                                                    Dim myDebit As Decimal = 0
                                                    For Each obj As RMISDBDetail In ReceiptVoucherPrepaid.Collection
                                                        ' The outstanding balance sums, per row,
                                                        ' LocalTotalAmount minus PrevPayment converted at
                                                        ' that row's currency rate. The running total is
                                                        ' rounded to two decimals each time. Totals of 200
                                                        ' and 80, with 50 and 0 already paid at rate 1, give
                                                        ' 230.
                                                        myDebit = CDec(Format(CType(myDebit + (obj.LocalTotalAmount - (obj.PrevPayment * obj.tblCurrency.RMISCurrencyRate)), Double), "0.00"))
                                                    Next
                                                    ' The voucher is created only when the outstanding
                                                    ' balance covers this detail's TUTAR; otherwise the
                                                    ' subscription is reported.
                                                    If myDebit >= FaturaDetailReader1("TUTAR") Then
                                                        ' The receipt voucher uses the same
                                                        ' one-below-the-minimum TempSerialNo scheme, now
                                                        ' over RMISReceiptVoucherH. It keeps SerialNo 0 with
                                                        ' ReceiptType 2, which is what
                                                        ' AcceptBillsPreviosPaid and CancelImport select.
                                                        Dim CrSerialNoRMISReceiptVoucherH As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MIN(TempSerialNo) from RMISReceiptVoucherh").ResultSet(0).Rows(0).Values(0))
                                                        CrSerialNoRMISReceiptVoucherH = CrSerialNoRMISReceiptVoucherH - 1
                                                        ' The voucher's customer is the agreement's
                                                        ' customer, PatientNO is that customer's SerialNo,
                                                        ' and LocalTotalDetail is the detail's TUTAR.
                                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherH (Oid , TempSerialNo,SerialNo, ReceiptNo,ReceiptDate,tblConfRMISReceiptVoucherStatus,Remarks,PatientNO,Customer,ReceiptType,LocalTotalDetail,CRUser,CRDate,PrePayCreateUser) values( '" + OidReceiptVoucherH.ToString + "','" + CrSerialNoRMISReceiptVoucherH.ToString + "',0,'" + SqlText(reader1("FATURA_ID")) + "','" + invoiceCreateDatePrepaid.Date.ToString("yyyy-MM-dd HH:mm:ss") + "', (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0),N'إيصال دفع مسبق',(select SerialNo from tblRMISCustomer where Oid ='" + CusotmerSystem.ToString + "'),'" + CusotmerSystem.ToString + "',2,'" + SqlText(FaturaDetailReader1("TUTAR")) + "','" + CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString + "',GETDATE(),'" + PaymentUser.UserName.Oid.ToString + "')")
                                                        ' The payment method is the BasicDefinitionObject
                                                        ' named as cash, which must exist.
                                                        Dim paymentMethod As BasicDefinitionObject = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of BasicDefinitionObject)(CriteriaOperator.Parse("NativeName ='نقدي'"))
                                                        ' One receipt line is written per detail, with
                                                        ' SIRA_NO as its SerialNo and the local amount
                                                        ' computed at the default rate.
                                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceipVoucherD (Oid , SerialNo , RMISReceiptVoucherH,Currency,CurrencyRate,PaymentMethod,Amount,LocalCrAmount) values( NEWID(),'" + SqlText(FaturaDetailReader1("SIRA_NO")) + "','" + OidReceiptVoucherH.ToString + "','" + CurrencyDefault.Oid.ToString + "','" + CurrencyDefault.RMISCurrencyRate.ToString + "','" + paymentMethod.Oid.ToString + "','" + SqlText(FaturaDetailReader1("TUTAR")) + "','" + (FaturaDetailReader1("TUTAR") * CurrencyDefault.RMISCurrencyRate).ToString + "')")
                                                        Dim voucherPrepaidValue As Decimal = CDec(FaturaDetailReader1("TUTAR"))
                                                        ' Provisional links to debts are made oldest first.
                                                        ' Each debt whose remaining amount is below the full
                                                        ' voucher value is linked and the loop goes on; the
                                                        ' first debt that covers it is linked and ends the
                                                        ' loop. With a value of 100 and remaining amounts of
                                                        ' 30, 50 and 120, all three are linked. Acceptance
                                                        ' deletes these links and allocates again.
                                                        For Each obj As RMISDBDetail In ReceiptVoucherPrepaid.Collection
                                                            Dim RemainingTotalPrepaid As Decimal = CDec(Format(CType(obj.TotalAmount * CurrencyDefault.RMISCurrencyRate - obj.PrevPayment * CurrencyDefault.RMISCurrencyRate, Double), "0.00"))
                                                            If RemainingTotalPrepaid >= voucherPrepaidValue Then
                                                                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid,RMISReceiptVoucherHs,RMISDBDetails) values( NEWID(),'" + OidReceiptVoucherH.ToString + "','" + obj.Oid.ToString + "')")
                                                                Exit For
                                                            ElseIf RemainingTotalPrepaid < voucherPrepaidValue Then
                                                                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid,RMISReceiptVoucherHs,RMISDBDetails) values( NEWID(),'" + OidReceiptVoucherH.ToString + "','" + obj.Oid.ToString + "')")
                                                            End If
                                                        Next
                                                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into IMPORTED_DATA (Oid,VoucherNo,CRUser,CRDate,VoucherType) values (NEWID(),'" + SqlText(reader1("FATURA_ID")) + "','" + CurrentUser.Oid.ToString + "',GETDATE(),1 )")
                                                        ProgressBar.PerformStep()
                                                        ProgressBar.Update()
                                                    Else
                                                        ImportedReaminder = ImportedReaminder + " " + reader1("ABONE_ID").ToString + " , "
                                                    End If
                                                End If
                                                Dim SerialIdentifier As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
                                                SerialIdentifier = SerialIdentifier + 1
                                            Else
                                                ImportedReaminder = ImportedReaminder + " " + reader1("ABONE_ID").ToString + " , "
                                            End If
                                        Else
                                            ImportedReaminder = ImportedReaminder + " " + reader1("ABONE_ID").ToString + " , "
                                        End If
                                    End If
                                End If
                            End While
                        Else
                            ImportedReaminder = ImportedReaminder + " " + reader1("ABONE_ID").ToString + " , "
                        End If
                    End If
                End While
                ' Rows were inserted with raw SQL, so the object space is refreshed before any
                ' message appears.
                NewForm.Close()
                NewForm.Dispose()
                View.ObjectSpace.Refresh()
                ' A run that met no new FATURA_ID reports that there is no new data; otherwise it
                ' reports success or lists the subscriptions that were left out.
                If TotalVoucherImported > 0 Then
                    If String.IsNullOrEmpty(ImportedReaminder) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("تم إستيراد البيانات بنجاح")
                    Else
                        DevExpress.XtraEditors.XtraMessageBox.Show(ImportedReaminder.ToString + " : الإشتراكات التالية لم يتم إستيراد بياناتها")
                    End If
                    Frame.GetController(Of RefreshController).RefreshAction.DoExecute()
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد بيانات جديدة غير مضافة إلى النظام")
                End If

            End If
            Finally
                myConnection.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Discards unapproved prepayment imports: prepaid invoices of RInvoiceType 5 and receipt
    ''' vouchers of ReceiptType 1 or 2, all at the status whose SerialNo is 0. Hospital invoices at
    ''' TempSerialNo 1 and the Oracle flags are not touched.
    ''' </summary>
    Private Sub CancelImport_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles CancelImport.Execute
        Dim CountRevenueInvoice As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) from tblRMISRevenueInvoiceH where Oid In (Select Oid from tblRMISRevenueInvoiceH where tblConfRMISRevenueInvoiceStatus = (Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) and RInvoiceType = 5 )").ResultSet(0).Rows(0).Values(0))
        Dim CountReceiptVoucher As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) from RMISReceiptVoucherH where Oid In (Select Oid from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0) and (ReceiptType = 1 Or ReceiptType = 2) ) and SerialNo = 0").ResultSet(0).Rows(0).Values(0))
        If CountRevenueInvoice = 0 And CountReceiptVoucher = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد بيانات مستوردة وغير معتمدة")
        Else
            If CountRevenueInvoice > 0 Then
                ' IMPORTED_DATA rows go first, while the headers still exist to supply their
                ' CareBillNo values. Removing them lets the same FATURA_ID be imported again.
                ' Lines are deleted before headers.
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete IMPORTED_DATA where VoucherType = 1 and  VoucherNo In (Select CareBillNo from tblRMISRevenueInvoiceH where tblConfRMISRevenueInvoiceStatus = (Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) and RInvoiceType = 5 )")
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete tblRMISRevenueInvoiceD where tblRMISRevenueInvoiceH In (Select Oid from tblRMISRevenueInvoiceH where tblConfRMISRevenueInvoiceStatus = (Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) and RInvoiceType = 5 )")
                ' The Oids are saved in a temporary table within one batch, because the headers
                ' they come from are deleted before the document headers that share their Oids.
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Oid Into #CancelledInvoices from tblRMISRevenueInvoiceH where tblConfRMISRevenueInvoiceStatus = (Select Oid from tblConfRMISRevenueInvoiceStatus where SerialNo = 0) and RInvoiceType = 5; Delete tblRMISRevenueInvoiceH where Oid In (Select Oid from #CancelledInvoices); Delete RMISDocHeader where Oid In (Select Oid from #CancelledInvoices); Drop Table #CancelledInvoices")
            End If
            If CountReceiptVoucher > 0 Then
                ' Receipt vouchers are removed in the same order: IMPORTED_DATA by ReceiptNo, then
                ' receipt lines, then debt links, then headers.
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete IMPORTED_DATA where VoucherType = 1 and  VoucherNo In (Select ReceiptNo from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0) and (ReceiptType = 1 Or ReceiptType = 2 ))")
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceipVoucherD where RMISReceiptVoucherH In (Select Oid from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0) and (ReceiptType = 1 Or ReceiptType = 2 ) )")
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails where RMISReceiptVoucherHs In (Select Oid from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0) and  ( ReceiptType = 1 Or ReceiptType = 2 ) )")
                CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceiptVoucherH where Oid In (Select Oid from RMISReceiptVoucherH where tblConfRMISReceiptVoucherStatus = (Select Oid from tblConfRMISReceiptVoucherStatus where SerialNo = 0) and ( ReceiptType = 1 Or ReceiptType = 2 ) )")
            End If
            Frame.GetController(Of RefreshController).RefreshAction.DoExecute()
            DevExpress.XtraEditors.XtraMessageBox.Show("تم إلغاء البيانات المستوردة وغير معتمدة بنجاح")
        End If
    End Sub

    ''' <summary>
    ''' Approves the prepayment import. Each unapproved receipt voucher gets a permanent SerialNo,
    ''' and its payment is allocated to the customer's open debts oldest first through stored
    ''' procedures. Vouchers the debts cannot cover are deleted and listed. Each unapproved prepaid
    ''' invoice then has every line turned into an invoice and receipt by three stored procedures.
    ''' The run ends with one RMISPrePayedAcceptingHistory row whose number each approved record
    ''' carries as AcceptingNo.
    ''' </summary>
    Private Sub AcceptBillsPreviosPaid_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles AcceptBillsPreviosPaid.Execute
        Dim collectionSourceBP As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(tblRMISRevenueInvoiceH))
        Dim InvoiceStatusBP1 As tblConfRMISRevenueInvoiceStatus = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(CriteriaOperator.Parse("SerialNo = 0"))
        ' Provisional invoices are those of RInvoiceType 5 at status SerialNo 0 with a negative
        ' SerialNo. Sorting SerialNo descending handles -1 before -2, the order in which the
        ' import numbered them.
        collectionSourceBP.Criteria.Add("Criteria1", CriteriaOperator.Parse("tblConfRMISRevenueInvoiceStatus ='" + InvoiceStatusBP1.Oid.ToString + "' and RInvoiceType = 5 and SerialNo < 0"))
        Dim CurrencyDefaultBP As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = 1"))
        Dim SortSerialNoBP As DevExpress.Xpo.SortProperty = New DevExpress.Xpo.SortProperty()
        SortSerialNoBP.PropertyName = "SerialNo"
        SortSerialNoBP.Direction = DevExpress.Xpo.DB.SortingDirection.Descending
        collectionSourceBP.Sorting.Add(SortSerialNoBP)
        Dim collectionSourceBPRVCount As Integer = collectionSourceBP.GetCount()

        Dim collectionSourceRV As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(RMISReceiptVoucherH))
        Dim ReceiptVoucherStatus1 As tblConfRMISReceiptVoucherStatus = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(CriteriaOperator.Parse("SerialNo = 0"))
        ' Provisional vouchers still have SerialNo 0 and reuse the same sort object, so that sort
        ' leaves their relative order unset.
        collectionSourceRV.Criteria.Add("Criteria1", CriteriaOperator.Parse("tblConfRMISReceiptVoucherStatus ='" + ReceiptVoucherStatus1.Oid.ToString + "' and ReceiptType = 2 and SerialNo = 0 "))
        collectionSourceRV.Sorting.Add(SortSerialNoBP)
        Dim collectionSourceRVCount As Integer = collectionSourceRV.GetCount()

        Dim strMessageAcceptImportedVouchers As String = ""

        Dim TotalAmountRVs As Decimal = 0
        If collectionSourceBPRVCount = 0 And collectionSourceRVCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد بيانات مستوردة و غير معتمدة")
        Else
            TotalAmountRVs = 0
            If collectionSourceRVCount > 0 Then
                Dim DetailSerial As Integer
                Dim ReceiptSerial As Integer = 0

                For Each obj As RMISReceiptVoucherH In collectionSourceRV.Collection
                    ' DetailSerial, the highest RMISDBDetail SerialNo plus one, is passed to
                    ' RMISReceiptVoucherSaved1 for every allocation of this voucher.
                    DetailSerial = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
                    DetailSerial = DetailSerial + 1
                    TotalAmountRVs = CDec(TotalAmountRVs + obj.LocalTotalDetail)
                    ' The voucher gets its permanent number, the highest SerialNo plus one, before
                    ' the debts are checked; a voucher rejected below is deleted along with it.
                    Dim crSerialNo As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(MAX(SerialNo),0) from RMISReceiptVoucherH ").ResultSet(0).Rows(0).Values(0))
                    crSerialNo += 1
                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISReceiptVoucherH Set SerialNo = '" & crSerialNo.ToString & "' where Oid ='" + obj.Oid.ToString + "'")

                    ' The revenue is taken from the debt rows the import linked, with the last one
                    ' winning. A voucher with no links leaves it Nothing, and building the
                    ' criteria below then fails.
                    Dim RevenueName As tblRMISRevenue
                    For Each objRVD As RMISDBDetail In obj.RMISDBDetails
                        RevenueName = objRVD.RevenueName
                    Next
                    ' The import's provisional links are removed; the allocation below links only
                    ' the debts that actually receive money.
                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails where RMISReceiptVoucherHs = '" + obj.Oid.ToString + "'")
                    Dim collectionSourceRD As CollectionSource = New CollectionSource(View.ObjectSpace, GetType(RMISDBDetail))
                    collectionSourceRD.BeginUpdateCriteria()
                    ' Debts here are matched by customer and revenue only, without the agreement
                    ' filter the import used, oldest NoteDate first.
                    collectionSourceRD.Criteria.Add("Criteria1", CriteriaOperator.Parse("customerNo='" + obj.Customer.SerialNo.ToString + "' And (InvoiceStatus = 1 Or InvoiceStatus = 2) And RevenueName = '" + RevenueName.Oid.ToString + "' And TransactionType='D' And ( DocumentName ='Revenue Invoice' Or DocumentName = 'Openning Voucher' OR DocumentName = 'Debit Note')"))
                    collectionSourceRD.EndUpdateCriteria()
                    collectionSourceRD.Sorting.Add(New SortProperty("NoteDate", DevExpress.Xpo.DB.SortingDirection.Ascending))
                    Dim collectionSourceRDCount As Integer = collectionSourceRD.GetCount()

                    ' With no open debt the voucher is rejected: its number is listed and its
                    ' lines and header are deleted. Its IMPORTED_DATA row is also removed, so a
                    ' later import can bring the FATURA_ID back.
                    If collectionSourceRDCount = 0 Then
                        strMessageAcceptImportedVouchers = strMessageAcceptImportedVouchers + " , " + obj.ReceiptNo.ToString
                        'Delete order 
                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete rmisreceipvoucherd where RMISReceiptVoucherH = '" + obj.Oid.ToString + "'")
                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceiptVoucherH where oid = '" + obj.Oid.ToString + "'")
                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete IMPORTED_DATA where VoucherType = 1 and  VoucherNo = '" + SqlText(obj.ReceiptNo) + "'")

                    Else
                        Dim myDebitRV As Decimal = 0
                        For Each objRD As RMISDBDetail In collectionSourceRD.Collection
                            ' The outstanding balance is computed as during import, rounded to two
                            ' decimals at each step.
                            myDebitRV = CDec(Format(CType(myDebitRV + (objRD.LocalTotalAmount - (objRD.PrevPayment * objRD.tblCurrency.RMISCurrencyRate)), Double), "0.00"))
                        Next
                        Dim AmountValue As Decimal
                        ' The voucher amount is rounded the same way, so the comparison is made at
                        ' two decimals.
                        AmountValue = CDec(Format(CType(obj.LocalTotalDetail, Double), "0.00"))

                        If myDebitRV >= AmountValue Then

                            Dim defCurrency1 As tblCurrency = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of FundAccountingSys.Module.tblCurrency)(CriteriaOperator.Parse("RMISDefaultCurrency = 1"))
                            For Each objRD As RMISDBDetail In collectionSourceRD.Collection
                                ' LocalTotalAmount and PrevPayment are re-read from the database
                                ' for each debt. Earlier vouchers in this loop changed them with
                                ' raw SQL, which the loaded objects need not reflect.
                                Dim LocalTotalAmountRD As Decimal = CDec(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(LocalTotalAmount,0) from RMISDBDetail where Oid = '" + objRD.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                                Dim PrevPaymentRD As Decimal = CDec(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(PrevPayment,0) from RMISDBDetail where Oid = '" + objRD.Oid.ToString + "'").ResultSet(0).Rows(0).Values(0))
                                Dim RemainingAmountRD As Decimal = CDec(LocalTotalAmountRD - PrevPaymentRD)
                                ' Each debt is handled oldest first. An exact match pays the debt
                                ' off (status 3) and ends the loop. A larger remainder takes the
                                ' whole voucher as a partial payment (status 2) and also ends it.
                                ' A smaller one is paid off, the voucher amount shrinks by it, and
                                ' the loop goes on. With 100 to allocate and remainders of 30 then
                                ' 120, the first debt is closed and 70 goes to the second.
                                If RemainingAmountRD = AmountValue Then
                                    'Save Invoice
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid,RMISReceiptVoucherHs,RMISDBDetails) values( NEWID(),'" + obj.Oid.ToString + "','" + objRD.Oid.ToString + "')")
                                    ' On an exact match, PrevPayment is set to TotalAmount and
                                    ' AmountToPaid to the voucher amount; the two stored
                                    ' procedures then get status 3 and the full amount.
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set PrevPayment ='" + objRD.TotalAmount.ToString + "',AmountToPaid ='" + AmountValue.ToString + "',InvoiceStatus=3,LUDate = GETDATE(),LUUser ='" + CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString + "' where Oid = '" + objRD.Oid.ToString + "'")
                                    Dim NoteUpdate As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISUpdateStatusByCreditNote", New OperandValue(3), New OperandValue(obj.Customer.Oid), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.DocumentName), New OperandValue(objRD.NoteNo), New OperandValue(objRD.SerialNo))
                                    Dim res1 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objRD.CustomerName.Oid), New OperandValue(AmountValue), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.Oid), New OperandValue(objRD.tblCurrency.Oid), New OperandValue(objRD.tblCurrency.RMISCurrencyRate), New OperandValue(objRD.NoteNo), New OperandValue(objRD.DocumentName), New OperandValue(crSerialNo), New OperandValue(DetailSerial), New OperandValue(2))
                                    Exit For
                                ElseIf RemainingAmountRD > AmountValue Then
                                    'Save Invoice
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid,RMISReceiptVoucherHs,RMISDBDetails) values( NEWID(),'" + obj.Oid.ToString + "','" + objRD.Oid.ToString + "')")
                                    ' A partial payment adds the voucher amount to PrevPayment and
                                    ' records it as AmountToPaid.
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set InvoiceStatus = 2, PrevPayment ='" + (PrevPaymentRD + AmountValue).ToString + "',AmountToPaid ='" + AmountValue.ToString + "',LUDate = GETDATE(),LUUser ='" + CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString + "'  where Oid ='" + objRD.Oid.ToString + "'")
                                    Dim NoteUpdate As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISUpdateStatusByCreditNote", New OperandValue(2), New OperandValue(obj.Customer.Oid), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.DocumentName), New OperandValue(objRD.NoteNo), New OperandValue(objRD.SerialNo))
                                    Dim res1 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objRD.CustomerName.Oid), New OperandValue(AmountValue), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.Oid), New OperandValue(objRD.tblCurrency.Oid), New OperandValue(objRD.tblCurrency.RMISCurrencyRate), New OperandValue(objRD.NoteNo), New OperandValue(objRD.DocumentName), New OperandValue(crSerialNo), New OperandValue(DetailSerial), New OperandValue(2))

                                    Exit For
                                ElseIf RemainingAmountRD < AmountValue Then
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("insert into RMISReceiptVoucherHRMISReceiptVoucherHs_RMISDBDetailRMISDBDetails (Oid,RMISReceiptVoucherHs,RMISDBDetails) values( NEWID(),'" + obj.Oid.ToString + "','" + objRD.Oid.ToString + "')")
                                    ' A debt paid off by part of the voucher gets PrevPayment
                                    ' equal to LocalTotalAmount and AmountToPaid equal to what was
                                    ' left on it.
                                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set PrevPayment ='" + objRD.LocalTotalAmount.ToString + "',AmountToPaid ='" + RemainingAmountRD.ToString + "',InvoiceStatus=3,LUDate = GETDATE(),LUUser ='" + CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString + "' where Oid = '" + objRD.Oid.ToString + "'")
                                    Dim NoteUpdate1 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISUpdateStatusByCreditNote", New OperandValue(3), New OperandValue(obj.Customer.Oid), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.DocumentName), New OperandValue(objRD.NoteNo), New OperandValue(objRD.SerialNo))
                                    ' The voucher amount is reduced for the next debt, while the
                                    ' procedure below is given the amount applied to this one.
                                    AmountValue = CDec(AmountValue - RemainingAmountRD)
                                    Dim res1 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved1", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objRD.CustomerName.Oid), New OperandValue(RemainingAmountRD), New OperandValue(objRD.RevenueName.Oid), New OperandValue(objRD.Oid), New OperandValue(objRD.tblCurrency.Oid), New OperandValue(objRD.tblCurrency.RMISCurrencyRate), New OperandValue(objRD.NoteNo), New OperandValue(objRD.DocumentName), New OperandValue(crSerialNo), New OperandValue(DetailSerial), New OperandValue(2))
                                End If
                            Next

                            ' AcceptingNo is the number the history row inserted at the end of
                            ' this run will get, since that row takes the same maximum plus one
                            ' and no history row is added in between.
                            Dim countRV As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(SerialNo),0) From RMISPrePayedAcceptingHistory").ResultSet(0).Rows(0).Values(0))
                            countRV = countRV + 1

                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISReceiptVoucherH Set AcceptingNo = '" & countRV.ToString & "' where Oid ='" + obj.Oid.ToString + "'")
                            ' Receipt lines whose payment method has SerialNo 0 are also passed to
                            ' RMISReceiptVoucherSaved3; other lines are not.
                            For Each objReceiptD As RMISReceipVoucherD In obj.RMISReceipVoucherDs
                                If objReceiptD.PaymentMethod.SerialNo = 0 Then
                                    Dim ResSaved3 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved3", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(obj.Customer.Oid), New OperandValue(objReceiptD.Amount), New OperandValue(objReceiptD.Currency.Oid), New OperandValue(objReceiptD.PaymentMethod.Oid), New OperandValue(objReceiptD.Currency.RMISCurrencyRate), New OperandValue(crSerialNo), New OperandValue(2), New OperandValue(objReceiptD.Oid))
                                End If
                            Next


                        Else
                            ' A voucher larger than the outstanding balance is rejected and
                            ' deleted in the same way as one with no debts.
                            strMessageAcceptImportedVouchers = strMessageAcceptImportedVouchers + " , " + obj.ReceiptNo.ToString
                            'Delete order 
                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete rmisreceipvoucherd where RMISReceiptVoucherH = '" + obj.Oid.ToString + "'")
                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete RMISReceiptVoucherH where oid = '" + obj.Oid.ToString + "'")
                            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Delete IMPORTED_DATA where VoucherType = 1 and  VoucherNo = '" + SqlText(obj.ReceiptNo) + "'")

                        End If
                    End If
                Next
                ' The session transaction is committed once all vouchers are processed, before the
                ' invoices are approved.
                CType(View.ObjectSpace, XPObjectSpace).Session.CommitTransaction()
            End If
            ' The history total starts from the vouchers' LocalTotalDetail and adds each invoice's
            ' TotalAmount.
            Dim TotalAmountBillsPaid As Decimal = TotalAmountRVs
            If collectionSourceBPRVCount > 0 Then
                For Each objh As tblRMISRevenueInvoiceH In collectionSourceBP.Collection
                    TotalAmountBillsPaid = CDec(TotalAmountBillsPaid + objh.TotalAmount)
                    'Create RV
                    For Each objd As tblRMISRevenueInvoiceD In objh.tblRMISRevenueInvoiceDs
                        ' Each invoice line gets its own receipt-voucher number, the highest
                        ' SerialNo plus one, read fresh for every line.
                        Dim CrSerialNoRMISReceiptVoucherH As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select MAX(SerialNo) from RMISReceiptVoucherh").ResultSet(0).Rows(0).Values(0))
                        CrSerialNoRMISReceiptVoucherH = CrSerialNoRMISReceiptVoucherH + 1

                        Dim paymentMethod As BasicDefinitionObject = CType(View.ObjectSpace, XPObjectSpace).Session.FindObject(Of BasicDefinitionObject)(CriteriaOperator.Parse("NativeName ='نقدي'"))
                        Dim ReceiptSerialIden As Integer = CInt(CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
                        ReceiptSerialIden = ReceiptSerialIden + 1
                        ' InsertPrePayedInvoice gets the line's LocalCrAmount, revenue and
                        ' agreement, and the header's customer, date, CareBillNo and
                        ' PrePayCreateUser. It also gets the cash payment method and the new
                        ' voucher number. The results of all three procedures are not used.
                        Dim res As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("InsertPrePayedInvoice", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objh.tblRMISCustomer.Oid), New OperandValue(objd.LocalCrAmount), New OperandValue(objd.RevenueName.Oid), New OperandValue(CurrencyDefaultBP.Oid), New OperandValue(objh.Oid), New OperandValue(3), New OperandValue(objh.InvoiceDate), New OperandValue(objh.CareBillNo), New OperandValue(objd.SerialNo), New OperandValue(paymentMethod.Oid), New OperandValue(CrSerialNoRMISReceiptVoucherH), New OperandValue(objd.AGREEMENTNO.Oid), New OperandValue(objh.PrePayCreateUser.Oid))

                        ' InsertPrePayedRV1 gets the header's TotalAmount, the invoice's SerialNo,
                        ' the document name 'Revenue Invoice', the voucher number and
                        ' ReceiptSerialIden; InsertPrePayedRV2 gets the same total and voucher
                        ' number.
                        Dim res2 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("InsertPrePayedRV1", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objh.tblRMISCustomer.Oid), New OperandValue(objh.InvoiceDate), New OperandValue(3), New OperandValue(objh.TotalAmount), New OperandValue(objd.RevenueName.Oid), New OperandValue(objd.AGREEMENTNO.Oid), New OperandValue(CurrencyDefaultBP.Oid), New OperandValue(CurrencyDefaultBP.RMISCurrencyRate), New OperandValue(objh.SerialNo), New OperandValue("Revenue Invoice"), New OperandValue(CrSerialNoRMISReceiptVoucherH), New OperandValue(ReceiptSerialIden), New OperandValue(objh.PrePayCreateUser.Oid))
                        Dim Res3 As SelectedData = CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("InsertPrePayedRV2", New OperandValue((CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)).Oid), New OperandValue(objh.tblRMISCustomer.Oid), New OperandValue(objh.TotalAmount), New OperandValue(CurrencyDefaultBP.Oid), New OperandValue(paymentMethod.Oid), New OperandValue(CurrencyDefaultBP.RMISCurrencyRate), New OperandValue(CrSerialNoRMISReceiptVoucherH), New OperandValue(objh.InvoiceDate), New OperandValue(objh.PrePayCreateUser.Oid))
                        ' The invoice takes the same AcceptingNo the vouchers got, computed in SQL
                        ' from the history table.
                        CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblRMISRevenueInvoiceH Set AcceptingNo = ((Select ISNULL(Max(SerialNo),0) From RMISPrePayedAcceptingHistory ) + 1) where Oid ='" + objh.Oid.ToString + "'")
                    Next
                Next
            End If
            Dim strSave As String = TotalAmountBillsPaid.ToString + " المبلغ الإجمالي الذي تم إعتماده  "
            ' The history row's remark carries the approved total ahead of an Arabic caption; its
            ' SerialNo, the maximum plus one, is the AcceptingNo handed out above.
            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Insert Into RMISPrePayedAcceptingHistory (Oid ,SerialNo ,CRDate ,CRUser ,Remarks) values (NEWID() , ((Select ISNULL(Max(SerialNo),0) From RMISPrePayedAcceptingHistory ) + 1),GETDATE() ,'" + CType(View.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid.ToString + "' ,N'" + strSave.ToString + "')")
            Frame.GetController(Of RefreshController).RefreshAction.DoExecute()
            ' Rejected receipt numbers, if any, are listed with a request to check the customers'
            ' balances.
            If String.IsNullOrEmpty(strMessageAcceptImportedVouchers) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("تم اعتماد البيانات المستوردة بنجاح")
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(strMessageAcceptImportedVouchers.ToString + " : السندات التالية لم يتم إعتمادها يرجى مراجعة أرصدة المكلفين")
            End If

        End If

    End Sub


#Region "Convert Function"
    ''' <summary>
    ''' Turns a yyyyMMdd number into a DateTime. A 7-digit value gets a leading zero; then
    ''' characters 0-3 are the year, 4-5 the month and 6-7 the day. Any parse or range error is
    ''' caught, and the function then ends without a Return, giving DateTime's default value.
    ''' </summary>
    Private Function DecimalToDate(ByVal number As Decimal) As DateTime
        Dim dateText As String = CStr(number)
        Try
            If dateText.Length = 7 Then
                dateText = "0" + dateText
            End If
            Dim yearText As String = CInt(dateText.Substring(0, 4))
            Dim monthText As String = CInt(dateText.Substring(4, 2))
            Dim dayText As String = CInt(dateText.Substring(6, 2))
            Dim d As New DateTime(yearText, monthText, dayText)
            Return d
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Builds the yyyyMMdd number the Oracle bill filters use. The three parts are joined as text
    ''' before conversion, with month and day below 10 padded with a leading zero, so month 3 and
    ''' day 5 become 03 and 05.
    ''' </summary>
    Private Function DateToDecimal(ByVal dateValue As DateTime) As Decimal
        Dim dateText As String = CStr(dateValue)
        Try
            Dim yearText As String = dateValue.Year
            Dim monthText As String = dateValue.Month
            Dim dayText As String = dateValue.Day
            ' The string is compared with 10 through late-bound numeric conversion, then padded as
            ' text.
            If monthText < 10 Then
                monthText = "0" + monthText
            End If
            If dayText < 10 Then
                dayText = "0" + dayText
            End If
            dateText = yearText & monthText & dayText
            Return Convert.ToDecimal(dateText)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: a'b becomes a''b.
    ''' Nothing and DBNull both convert to an empty string, so a missing source value is written as
    ''' ''.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Sets the progress bar caption: ProgressStage picks the prefix and e.Value is the current
    ''' position. The hospital import sets ProgressStage to 2 before showing the bar.
    ''' </summary>
    Private Sub ProgressBar_CustomDisplayText(sender As Object, e As DevExpress.XtraEditors.Controls.CustomDisplayTextEventArgs)
        ' Each branch replaces the percent text with a label followed by the raw count, so at
        ' stage 2 the bar reads Import Inpatient Invoices : 12 after twelve bills.
        If ProgressStage = 1 Then
            Dim myLocalInvoice As String = e.Value.ToString
            e.DisplayText = "Checking Cancelled Vouchers : " + myLocalInvoice
        ElseIf ProgressStage = 2 Then
            Dim myLocalInvoice As String = e.Value.ToString
            e.DisplayText = "Import Inpatient Invoices : " + myLocalInvoice
        ElseIf ProgressStage = 3 Then
            Dim myLocalInvoice As String = e.Value.ToString
            e.DisplayText = "Import Receipt Vouchers : " + myLocalInvoice
        ElseIf ProgressStage = 4 Then
            Dim myLocalInvoice As String = e.Value.ToString
            e.DisplayText = "Checking Cancelled Invoices : " + myLocalInvoice
        End If

    End Sub

#End Region

End Class
