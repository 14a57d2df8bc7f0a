' Fills a new or updated database with its starting data and SQL objects. UpdateData runs in a
' fixed order: it finds or creates seven named roles, and creates each default user with its role
' only when that user is missing. It then calls UpdateShcema to run the schema scripts and, only
' while no EstablishmentInfo row exists, loads 36 reference files. The loaders share one
' ObjectSpace and the counter i. They read files in dependency order, so later lookups by
' SerialNo, made with the inTransaction flag, find rows created earlier in the same uncommitted
' run. updateNotification and CreateReport are find-or-create and can run again without adding
' rows.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Updating

''' <summary>
''' Seeds the database after XAF has updated the schema. It creates roles and users, loads reference
''' tables from comma-separated files under scripts\Data, adds notification records and report
''' layouts, and runs SQL objects from scripts\Schema. Objects made through ObjectSpace reach the
''' database only when that object space is committed.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater
    Private i As Integer
    ''' <summary>
    ''' Hands the object space and the stored database version to ModuleUpdater, which exposes the
    ''' space as ObjectSpace to every method below.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        ' The procedures the vouchers' jobs call (PostGLDocs, the posting and report procedures),
        ' one CREATE OR ALTER file each, run on every new or updated database.
        ' Like the Assets scripts, a missing folder skips this step.
        Try
            ' GetFiles returns the files in no guaranteed order, so a script in this folder must
            ' not rely on another file from it having run first. A missing folder throws
            ' DirectoryNotFoundException, which is an IOException, and the handler below absorbs
            ' it.
            For Each script As String In System.IO.Directory.GetFiles(System.IO.Path.Combine("scripts", "FundAccountingSys"), "*.sql")
                ' With the silent flag, a script that fails in SQL is skipped and the loop moves
                ' to the next file. A read failure instead leaves the loop, and the catch ends
                ' this step.
                ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(script), True)
            Next
        Catch ex As System.IO.IOException
        End Try
        ' The headers every report's constructor loads as its header subreport.
        CreateReport("Header")
        ' Each call creates its report only when no ReportData of that name exists, so these lines
        ' add nothing to a database that already holds the three headers.
        CreateReport("LandscapeHeader")
        CreateReport("A4Header")
    End Sub
    ''' <summary>
    ''' Returns the role named "Exporter", creating it with CanExport set when none exists, so
    ''' repeated calls leave a single such role. The lookup is by exact name, so a role renamed in
    ''' the database makes the next call create a second one.
    ''' </summary>
    Private Function CreateExporterRole() As ExtendedSecurityRole
        Dim defaultRole As ExtendedSecurityRole = ObjectSpace.FindObject(Of ExtendedSecurityRole)(New BinaryOperator("Name", "Exporter"))
        If defaultRole Is Nothing Then
            defaultRole = ObjectSpace.CreateObject(Of ExtendedSecurityRole)()
            defaultRole.Name = "Exporter"
            ' CanExport is set only when the role is created. An Exporter role already in the
            ' database keeps whatever CanExport value it has.
            defaultRole.CanExport = True
        End If
        Return defaultRole
    End Function

    ''' <summary>
    ''' Unlike CreateExporterRole, this sets no Name or flag on a new role. The caller must name it,
    ''' as UpdateData does on the line after each call. Reassigning the same name to a found role
    ''' changes nothing.
    ''' </summary>
    Private Function FindOrCreateRole(ByVal roleName As String) As ExtendedSecurityRole
        ' The lookup passes no inTransaction argument. UpdateData asks for seven different names,
        ' so no call depends on finding a role created earlier in the same run.
        Dim role As ExtendedSecurityRole = ObjectSpace.FindObject(Of ExtendedSecurityRole)(New BinaryOperator("Name", roleName))
        If role Is Nothing Then
            role = ObjectSpace.CreateObject(Of ExtendedSecurityRole)()
        End If
        Return role
    End Function


    ''' <summary>
    ''' Stores a report layout only once. When a ReportData with this name already exists nothing is
    ''' loaded, so later edits to the embedded .repx do not reach a database that already holds the
    ''' report.
    ''' </summary>
    Private Sub CreateReport(ByVal reportName As String)
        ' Lookup by the report's Name. A match skips everything below, so the stored layout is
        ' kept as it is.
        Dim defaultReport As DevExpress.Persistent.BaseImpl.ReportData = ObjectSpace.FindObject(Of DevExpress.Persistent.BaseImpl.ReportData)(New BinaryOperator("Name", reportName))
        If defaultReport Is Nothing Then
            defaultReport = ObjectSpace.CreateObject(Of DevExpress.Persistent.BaseImpl.ReportData)()
            ' The XafReport is only a carrier. SaveReport writes its layout into defaultReport,
            ' then Using disposes the carrier, while the ReportData stays in the object space
            ' until commit.
            Using newrpt As DevExpress.ExpressApp.Reports.XafReport = New DevExpress.ExpressApp.Reports.XafReport()
                newrpt.ObjectSpace = ObjectSpace

                ' The layout comes from an embedded resource named
                ' "FundAccountingSys.Module.<reportName>.repx"; reportName "Payments" reads
                ' "FundAccountingSys.Module.Payments.repx". The file must be built as an embedded
                ' resource under exactly that name, because manifest resource names are case-sensitive
                ' and GetManifestResourceStream returns Nothing when no resource matches.
                Using layout As System.IO.Stream = Me.GetType().Assembly.GetManifestResourceStream("FundAccountingSys.Module." & reportName & ".repx")
                    newrpt.LoadLayout(layout)
                End Using
                ' Assigned after LoadLayout, so this name replaces any value the layout set and is the
                ' one saved.
                newrpt.ReportName = reportName
                ' Saves into the ReportData created above. That row reaches the database only when
                ' ObjectSpace is committed.
                defaultReport.SaveReport(newrpt)
            End Using
        End If
    End Sub


    ''' <summary>
    ''' Ensures one Notification and one NotificationMine record for each document type 0 to 7. Each
    ''' block looks up by a literal number and creates with a DType member, so the pairs must equal
    ''' the enum's numeric values: 0 Obligation, 1 Payment, 2 Receipt, 3 JournalVoucher, 4
    ''' BankVoucher, 5 DebitNote, 6 Creditnote, 7 SalesInvoice. If they drift, the lookup misses the
    ''' record made on an earlier run and each update adds another. A new document type needs a
    ''' block in both lists.
    ''' </summary>
    Private Sub updateNotification()

        ' A new record starts with all three approval counters at 0, NewV False and an empty
        ' ChangedObjectsIDs list.
        Dim obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 0))
        ' Each of the eight blocks creates its row only when the lookup for its number finds none,
        ' so a second run over a database holding all eight adds nothing.
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            ' NewV is an Integer, so assigning False converts to 0. The compiler accepts this
            ' implicit Boolean-to-Integer conversion only with Option Strict Off. True would give
            ' -1, not 1.
            Notification.NewV = False
            Notification.DocType = Notification.DType.Obligation
            ' Each row gets a new list, so the eight Notification rows do not share one list
            ' instance, and an in-place Add on one does not show in another.
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        ' Number 1 pairs with DType.Payment, and the same literal-to-member pairing repeats
        ' through 7.
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 1))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.Payment
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 2))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.Receipt
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If

        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 3))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.JournalVoucher
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 4))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.BankVoucher
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 5))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.DebitNote
            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 6))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.Creditnote


            Notification.ChangedObjectsIDs = (New List(Of String))
        End If
        ' 7 is the highest number. A ninth document type would take 8 here and in the
        ' NotificationMine list below.
        obj = ObjectSpace.FindObject(Of Notification)(New BinaryOperator("DocType", 7))
        If (IsNothing(obj)) Then
            Dim Notification As Notification = ObjectSpace.CreateObject(Of Notification)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = Notification.DType.SalesInvoice


            Notification.ChangedObjectsIDs = (New List(Of String))
        End If

        ' NotificationMine records follow the same number-to-DType pairing but are created without
        ' a ChangedObjectsIDs list.
        Dim objNotification As NotificationMine

        ' NotificationMine is its own table, so existing Notification rows do not satisfy this
        ' lookup. On a fresh database both sets are made: eight rows plus eight rows.
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 0))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            ' Same False-to-0 conversion as in the Notification blocks.
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.Obligation

        End If
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 1))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.Payment

        End If
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 2))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.Receipt

        End If

        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 3))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.JournalVoucher

        End If
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 4))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.BankVoucher

        End If
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 5))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.DebitNote


        End If
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 6))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.Creditnote

        End If
        ' Last NotificationMine block. Its number and DType member must stay in step with block 7
        ' of the Notification list.
        objNotification = ObjectSpace.FindObject(Of NotificationMine)(New BinaryOperator("DocType", 7))
        If (IsNothing(objNotification)) Then
            Dim Notification As NotificationMine = ObjectSpace.CreateObject(Of NotificationMine)()
            Notification.ApprovedFinanceManger = 0
            Notification.Audited = 0
            Notification.MayorApproved = 0
            Notification.NewV = False
            Notification.DocType = NotificationMine.DType.SalesInvoice

        End If

    End Sub


    ''' <summary>
    ''' Shared, so one value is visible to every Updater instance in the process; UpdateData sets it
    ''' back to False at the start of each run.
    ''' </summary>
    Public Shared HrUpdater As Boolean = False
    ''' <summary>
    ''' Steps run in this order because later steps look up earlier ones: roles before users, users
    ''' before UpdateShcema and the loaders, parent tables before their children, and tblAccount
    ''' before the deferred fund accounts. Nothing in this method commits, so every object it
    ''' creates stays in ObjectSpace until the object space is committed elsewhere.
    ''' </summary>
    Private Sub UpdateData()

        Dim filePath As String = ""
        Dim tst() As String
        ' This one comma delimiter is passed to every parser below.
        Dim delimiter As String = ","
        Dim checkFields As Boolean = False


        HrUpdater = False


        ' The roles are created before the users so each new user can be given its role in the
        ' blocks below.
        Dim RoleClerk As ExtendedSecurityRole = FindOrCreateRole("Clerk Role")
        ' FindOrCreateRole leaves a new role unnamed, so this line names it. For a role found in
        ' the database, it reassigns the same name.
        RoleClerk.Name = "Clerk Role"
        Dim RoleAuditor As ExtendedSecurityRole = FindOrCreateRole("Auditor Role")
        RoleAuditor.Name = "Auditor Role"
        ' The flag is set on every run, so an IsAuditor value cleared in the database comes back
        ' the next time UpdateData runs. The other role flags below behave the same way.
        RoleAuditor.IsAuditor = True
        Dim RoleTransmitter As ExtendedSecurityRole = FindOrCreateRole("Transmitter Role")
        RoleTransmitter.Name = "Transmitter Role"
        RoleTransmitter.IsTransmitter = True
        Dim RolePaymentApprover As ExtendedSecurityRole = FindOrCreateRole("Payment Approver Role")
        RolePaymentApprover.Name = "Payment Approver Role"
        ' Both the Payment Approver and Director roles get IsPaymentTransmitter. IsTransmitter
        ' goes only to the Transmitter role.
        RolePaymentApprover.IsPaymentTransmitter = True
        Dim RoleDirector As ExtendedSecurityRole = FindOrCreateRole("Director Role")
        RoleDirector.Name = "Director Role"
        RoleDirector.IsPaymentTransmitter = True
        Dim RoleQuerier As ExtendedSecurityRole = FindOrCreateRole("Querier Role")
        RoleQuerier.Name = "Querier Role"
        ' The Clerk, Querier and System Admin roles get a name but no flag in this method.
        Dim RoleSystemAdmin As ExtendedSecurityRole = FindOrCreateRole("System Admin Role")
        RoleSystemAdmin.Name = "System Admin Role"

        ' The administrative role is created and attached only when the Admin user itself is
        ' created; an existing Admin keeps whatever roles it already has.
        Dim UserAdmin As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Admin"))
        ' An Admin user found in the database is left as it is: no role is added and SetPassword
        ' is not called.
        If UserAdmin Is Nothing Then
            UserAdmin = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserAdmin.UserName = "Admin"

            UserAdmin.SetPassword("")
            ' Made with CreateObject rather than FindOrCreateRole, so an Administrator Role row
            ' already in the database is not reused. If the Admin user is removed and the method
            ' runs again, a second row with this name is added.
            Dim RoleAdmin As ExtendedSecurityRole = ObjectSpace.CreateObject(Of ExtendedSecurityRole)
            RoleAdmin.Name = "Administrator Role"
            RoleAdmin.IsAdministrative = True
            UserAdmin.Roles.Add(RoleAdmin)
        End If
        ' Each default user follows the Admin pattern. It is looked up by exact UserName, and its
        ' role is attached only when the user is created here. A role assignment changed later in
        ' the database therefore survives later runs.
        Dim UserClerk As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Clerk"))
        If UserClerk Is Nothing Then
            UserClerk = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserClerk.UserName = "Clerk"
            UserClerk.SetPassword("")
            UserClerk.Roles.Add(RoleClerk)
        End If
        Dim UserTransmitter As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Transmitter"))
        If UserTransmitter Is Nothing Then
            UserTransmitter = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserTransmitter.UserName = "Transmitter"
            UserTransmitter.SetPassword("")
            UserTransmitter.Roles.Add(RoleTransmitter)
        End If
        Dim UserAuditor As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Auditor"))
        If UserAuditor Is Nothing Then
            UserAuditor = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserAuditor.UserName = "Auditor"
            UserAuditor.SetPassword("")
            UserAuditor.Roles.Add(RoleAuditor)
        End If
        Dim UserQuerier As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Querier"))
        If UserQuerier Is Nothing Then
            UserQuerier = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserQuerier.UserName = "Querier"
            UserQuerier.SetPassword("")
            UserQuerier.Roles.Add(RoleQuerier)
        End If

        ' The user name is Approver, while its role is Payment Approver Role. The lookup is by
        ' user name only.
        Dim UserPaymentApprover As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Approver"))
        If UserPaymentApprover Is Nothing Then
            UserPaymentApprover = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserPaymentApprover.UserName = "Approver"
            UserPaymentApprover.SetPassword("")
            UserPaymentApprover.Roles.Add(RolePaymentApprover)
        End If
        Dim UserDirector As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Director"))
        If UserDirector Is Nothing Then
            UserDirector = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserDirector.UserName = "Director"
            UserDirector.SetPassword("")
            UserDirector.Roles.Add(RoleDirector)
        End If
        ' Last default user. It takes the System Admin role, which carries no flag set in this
        ' method.
        Dim UserSystemAdmin As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "SystemAdmin"))
        If UserSystemAdmin Is Nothing Then
            UserSystemAdmin = ObjectSpace.CreateObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)()
            UserSystemAdmin.UserName = "SystemAdmin"
            UserSystemAdmin.SetPassword("")
            UserSystemAdmin.Roles.Add(RoleSystemAdmin)
        End If
        ' The SQL scripts run here, before any of the reference rows below are created.
        UpdateShcema()

        ' This local i hides the class field i for the rest of the method, and every loader below
        ' reuses it as its row index.
        Dim i As Integer = 0
        ' Every loaded row records this user as both creator and last updater, with the current
        ' time for both dates.
        Dim UserOfData As SecuritySystemUser = ObjectSpace.FindObject(Of SecuritySystemUser)(New BinaryOperator("UserName", "Admin"), True)
        ' The reference tables are loaded only while the database holds no establishment
        ' record, which is created at the end of the loading below.
        If ObjectSpace.GetObjectsCount(GetType(EstablishmentInfo), Nothing) = 0 Then
#Region "update tblBk"

            ' Bnk is declared once. Each loop pass points it at a newly created tblBank, and the
            ' earlier rows stay in the object space.
            Dim Bnk As tblBank
            ' Each loader reads exactly Rows records. Extra lines in a file are ignored. Fewer
            ' lines fail, because ReadFields returns Nothing at the end of the data and tst(0)
            ' then throws. When a file gains or loses lines, its count must change with it;
            ' Bank.txt is read as 46 records.
            Dim Rows As Integer = 46


            ' Relative paths resolve against the process working directory, not the application
            ' folder, so the update must start in a folder that contains scripts\Data.
            filePath = "scripts\Data\Bank.txt"

            ' TextFieldParser opens the file here. If the file does not exist, the constructor
            ' throws FileNotFoundException, and since nothing in this method catches it,
            ' UpdateData stops at the first missing file.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                ' Fields are split on commas. TextFieldParser treats double quotes as field
                ' enclosures by default, so only a double-quoted field may hold a comma. A comma
                ' inside a single-quoted value splits it and shifts every later column.
                MyReader.SetDelimiters(delimiter)
                ' With Rows = 46, i runs from 0 to 45, giving exactly 46 ReadFields calls. Each
                ' loader restarts i with its own For, so none depends on the value a previous
                ' loader left.
                For i = 0 To Rows - 1
                    ' TextFieldParser skips blank lines, so an empty line in the file does not
                    ' count toward Rows.
                    tst = MyReader.ReadFields()
                    ' The row is created in the shared ObjectSpace without a save. That is what
                    ' lets the later lookups made with the inTransaction flag find it by SerialNo.
                    Bnk = ObjectSpace.CreateObject(Of tblBank)
                    ' Replace removes every single quote, not just the enclosing pair, so
                    ' 'Children's Fund' is stored as Childrens Fund.
                    Bnk.SerialNo = Replace(tst(0), "'", "")
                    Bnk.BankNativeName = Replace(tst(1), "'", "")
                    Bnk.BankForigenName = Replace(tst(2), "'", "")

                    ' UserOfData was looked up with the inTransaction flag, so on a fresh database
                    ' it is the Admin user created earlier in this same run.
                    Bnk.LUUser = UserOfData
                    Bnk.CRUser = UserOfData
                    ' Date.Now is read twice, so CRDate can trail LUDate by a few ticks on the
                    ' same row. Every loader below does the same.
                    Bnk.LUDate = Date.Now()
                    Bnk.CRDate = Date.Now()
                Next i
            End Using
#End Region



            ' VouchersCounter.txt is read as 9 records.
            Rows = 9
            filePath = "scripts\Data\VouchersCounter.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Counter As tblCounter
                    ' Counter rows receive no creator, updater or date values, unlike the rows of
                    ' the other loaders.
                    Counter = ObjectSpace.CreateObject(Of tblCounter)
                    Counter.SerialNo = Replace(tst(0), "'", "")
                    Counter.VoucherType = Replace(tst(1), "'", "")
                    Counter.InitialCounter = Replace(tst(2), "'", "")

                Next i
            End Using

            ' Months.txt is read as 12 records, one per month.
            Rows = 12
            filePath = "scripts\Data\Months.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Month As OpenedClosedMonths
                    Month = ObjectSpace.CreateObject(Of OpenedClosedMonths)
                    ' The quote-stripped text is converted to Integer on assignment: '3' becomes
                    ' 3, while an empty or non-numeric field throws InvalidCastException.
                    Month.MonthOrder = Replace(tst(0), "'", "")
                    Month.NativeName = Replace(tst(1), "'", "")
                    Month.ForigenName = Replace(tst(2), "'", "")
                    ' Nine flags are opened here. ComplexReceipt and ComplexPayment are not set
                    ' and keep False, so those two kinds start closed in every seeded month.
                    Month.BankVoucher = True
                    Month.SalesInvoice = True
                    Month.ReceiptVoucher = True
                    Month.PaymentVoucher = True
                    Month.DebitNote = True
                    Month.CreditNote = True
                    Month.LoadingVoucher = True
                    Month.ObligationVoucher = True
                    Month.JournalVoucher = True

                Next i
            End Using

            Rows = 7
            ' Holds each new fund together with its whole parsed record. Columns 3 and 4 name
            ' accounts that are created only later, from Accounts.txt, and the loop after the
            ' accounts loader reads those columns back from this list.
            Dim FundsRead As New List(Of KeyValuePair(Of tblFund, String()))
            filePath = "scripts\Data\Funds.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Fund As tblFund
                    Fund = ObjectSpace.CreateObject(Of tblFund)
                    Fund.SerialNo = Replace(tst(0), "'", "")
                    Fund.NativeName = Replace(tst(1), "'", "")
                    Fund.ForigenName = Replace(tst(2), "'", "")


                    ' Both fund accounts are set from columns 3 and 4 once the accounts are loaded.
                    FundsRead.Add(New KeyValuePair(Of tblFund, String())(Fund, tst))
                    Fund.LUUser = UserOfData
                    Fund.CRUser = UserOfData
                    Fund.LUDate = Date.Now()
                    Fund.CRDate = Date.Now()
                Next i
            End Using

            ' Project types are loaded before projects, whose column 3 is resolved against these
            ' SerialNo values.
            Rows = 3
            filePath = "scripts\Data\ProjectTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Pt As tblProjectType
                    Pt = ObjectSpace.CreateObject(Of tblProjectType)
                    Pt.SerialNo = Replace(tst(0), "'", "")
                    Pt.NativeName = Replace(tst(1), "'", "")
                    Pt.ForigenName = Replace(tst(2), "'", "")

                    Pt.LUUser = UserOfData
                    Pt.CRUser = UserOfData
                    Pt.LUDate = Date.Now()
                    Pt.CRDate = Date.Now()

                Next i
            End Using

            ' Projects.txt is read as 10 records.
            Rows = 10
            filePath = "scripts\Data\Projects.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim P As tblProject
                    P = ObjectSpace.CreateObject(Of tblProject)
                    P.SerialNo = Replace(tst(0), "'", "")
                    P.NativeName = Replace(tst(1), "'", "")
                    P.ForigenName = Replace(tst(2), "'", "")

                    ' Column 3 must match the SerialNo of a project type loaded above; with no
                    ' match, tblProjectType stays Nothing.
                    P.tblProjectType = ObjectSpace.FindObject(Of tblProjectType)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    P.LUUser = UserOfData
                    P.CRUser = UserOfData
                    P.LUDate = Date.Now()
                    P.CRDate = Date.Now()
                Next i
            End Using

            ' Activity categories are loaded here, but no loader below resolves a SerialNo against
            ' this table.
            Rows = 3
            filePath = "scripts\Data\ActivityCategories.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AC As tblActivityCategory
                    AC = ObjectSpace.CreateObject(Of tblActivityCategory)
                    AC.SerialNo = Replace(tst(0), "'", "")
                    AC.NativeName = Replace(tst(1), "'", "")
                    AC.ForigenName = Replace(tst(2), "'", "")
                    AC.LUUser = UserOfData
                    AC.CRUser = UserOfData
                    AC.LUDate = Date.Now()
                    AC.CRDate = Date.Now()
                Next i
            End Using

            ' Activity types are loaded before activities, which resolve column 3 against them.
            Rows = 6
            filePath = "scripts\Data\ActivityTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AT As tblActivityType
                    AT = ObjectSpace.CreateObject(Of tblActivityType)
                    AT.SerialNo = Replace(tst(0), "'", "")
                    AT.NativeName = Replace(tst(1), "'", "")
                    AT.ForigenName = Replace(tst(2), "'", "")
                    AT.LUUser = UserOfData
                    AT.CRUser = UserOfData
                    AT.LUDate = Date.Now()
                    AT.CRDate = Date.Now()
                Next i
            End Using

            ' Activities.txt is read as 29 records.
            Rows = 29
            filePath = "scripts\Data\Activities.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim A As tblActivity
                    A = ObjectSpace.CreateObject(Of tblActivity)
                    A.SerialNo = Replace(tst(0), "'", "")
                    A.NativeName = Replace(tst(1), "'", "")
                    A.ForigenName = Replace(tst(2), "'", "")

                    ' Column 3 must match the SerialNo of an activity type loaded above; with no
                    ' match, the reference stays Nothing.
                    A.tblActivityType = ObjectSpace.FindObject(Of tblActivityType)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    A.LUUser = UserOfData
                    A.CRUser = UserOfData
                    A.LUDate = Date.Now()
                    A.CRDate = Date.Now()
                Next i
            End Using

            ' Currencies.txt is read as 4 records of at least five fields. The first becomes the
            ' default and the other three get isDefault False.
            Rows = 4
            filePath = "scripts\Data\Currencies.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Cur As tblCurrency
                    Cur = ObjectSpace.CreateObject(Of tblCurrency)
                    Cur.SerialNo = Replace(tst(0), "'", "")
                    Cur.NativeName = Replace(tst(1), "'", "")
                    Cur.ForigenName = Replace(tst(2), "'", "")
                    Cur.CurrencySign = Replace(tst(3), "'", "")
                    Cur.CurrencyRate = Replace(tst(4), "'", "")
                    ' Only the first record of Currencies.txt becomes the default currency, so the
                    ' line order in the file decides which one it is.
                    Cur.isDefault = IIf(i = 0, True, False)
                    Cur.LUUser = UserOfData
                    Cur.CRUser = UserOfData
                    Cur.LUDate = Date.Now()
                    Cur.CRDate = Date.Now()
                    Cur._isNew = True
                Next i
            End Using

            ' 5 records times eight tables gives 40 status rows from this file. For a record whose
            ' columns 3 to 5 hold 1, 0 and 0, all eight rows get MakePositive True, Cancel False
            ' and Inverte False.
            Rows = 5
            filePath = "scripts\Data\DocStatus.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    ' Each record of DocStatus.txt creates the same status in eight tables: credit
                    ' note, debit note, fund note, journal voucher, obligation, receipt, sales
                    ' invoice and bank voucher. Payment and cheque statuses come from their own
                    ' files below.
                    tst = MyReader.ReadFields()

                    ' The eight blocks in this loop map columns identically. A change to one
                    ' mapping must be repeated in all eight to keep the status tables aligned.
                    Dim confcreditnotestatus As tblConfCreditNoteStatus
                    confcreditnotestatus = ObjectSpace.CreateObject(Of tblConfCreditNoteStatus)
                    ' SerialNo takes the raw field while the names are stripped of quotes, so a
                    ' quoted first column keeps its quotes in SerialNo in all eight tables.
                    confcreditnotestatus.SerialNo = tst(0)
                    confcreditnotestatus.StatusNativeName = Replace(tst(1), "'", "")
                    confcreditnotestatus.StatusForigenName = Replace(tst(2), "'", "")
                    ' Comparing the text with the number 1 converts it to a number. "1" gives True
                    ' and any other number gives False. An empty or non-numeric field throws
                    ' InvalidCastException, so columns 3 to 5 must hold numbers.
                    confcreditnotestatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confcreditnotestatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confcreditnotestatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confcreditnotestatus.LUUser = UserOfData
                    confcreditnotestatus.CRUser = UserOfData
                    confcreditnotestatus.LUDate = Date.Now()
                    confcreditnotestatus.CRDate = Date.Now()

                    Dim confdebitnotestatus As tblConfDebitNoteStatus
                    confdebitnotestatus = ObjectSpace.CreateObject(Of tblConfDebitNoteStatus)
                    confdebitnotestatus.SerialNo = tst(0)
                    confdebitnotestatus.StatusNativeName = Replace(tst(1), "'", "")
                    confdebitnotestatus.StatusForigenName = Replace(tst(2), "'", "")
                    confdebitnotestatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confdebitnotestatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confdebitnotestatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confdebitnotestatus.LUUser = UserOfData
                    confdebitnotestatus.CRUser = UserOfData
                    confdebitnotestatus.LUDate = Date.Now()
                    confdebitnotestatus.CRDate = Date.Now()
                    Dim conffundnotestatus As tblConfFundNoteStatus
                    conffundnotestatus = ObjectSpace.CreateObject(Of tblConfFundNoteStatus)
                    conffundnotestatus.SerialNo = tst(0)
                    conffundnotestatus.StatusNativeName = Replace(tst(1), "'", "")
                    conffundnotestatus.StatusForigenName = Replace(tst(2), "'", "")
                    conffundnotestatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    conffundnotestatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    conffundnotestatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    conffundnotestatus.LUUser = UserOfData
                    conffundnotestatus.CRUser = UserOfData
                    conffundnotestatus.LUDate = Date.Now()
                    conffundnotestatus.CRDate = Date.Now()

                    Dim confjournalvoucherstatus As tblConfJournalVoucherStatus
                    confjournalvoucherstatus = ObjectSpace.CreateObject(Of tblConfJournalVoucherStatus)
                    confjournalvoucherstatus.SerialNo = tst(0)
                    confjournalvoucherstatus.StatusNativeName = Replace(tst(1), "'", "")
                    confjournalvoucherstatus.StatusForigenName = Replace(tst(2), "'", "")
                    confjournalvoucherstatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confjournalvoucherstatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confjournalvoucherstatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confjournalvoucherstatus.LUUser = UserOfData
                    confjournalvoucherstatus.CRUser = UserOfData
                    confjournalvoucherstatus.LUDate = Date.Now()
                    confjournalvoucherstatus.CRDate = Date.Now()

                    Dim conslobligationstatus As tblConfObligationStatus
                    conslobligationstatus = ObjectSpace.CreateObject(Of tblConfObligationStatus)
                    conslobligationstatus.SerialNo = tst(0)
                    conslobligationstatus.StatusNativeName = Replace(tst(1), "'", "")
                    conslobligationstatus.StatusForigenName = Replace(tst(2), "'", "")
                    conslobligationstatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    conslobligationstatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    conslobligationstatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    conslobligationstatus.LUUser = UserOfData
                    conslobligationstatus.CRUser = UserOfData
                    conslobligationstatus.LUDate = Date.Now()
                    conslobligationstatus.CRDate = Date.Now()


                    Dim confreceiptstatus As tblConfReceiptStatus
                    confreceiptstatus = ObjectSpace.CreateObject(Of tblConfReceiptStatus)
                    confreceiptstatus.SerialNo = tst(0)
                    confreceiptstatus.StatusNativeName = Replace(tst(1), "'", "")
                    confreceiptstatus.StatusForigenName = Replace(tst(2), "'", "")
                    confreceiptstatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confreceiptstatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confreceiptstatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confreceiptstatus.LUUser = UserOfData
                    confreceiptstatus.CRUser = UserOfData
                    confreceiptstatus.LUDate = Date.Now()
                    confreceiptstatus.CRDate = Date.Now()

                    Dim confsalesinvoicestatus As tblConfSalesInvoiceStatus
                    confsalesinvoicestatus = ObjectSpace.CreateObject(Of tblConfSalesInvoiceStatus)
                    confsalesinvoicestatus.SerialNo = tst(0)
                    confsalesinvoicestatus.StatusNativeName = Replace(tst(1), "'", "")
                    confsalesinvoicestatus.StatusForigenName = Replace(tst(2), "'", "")
                    confsalesinvoicestatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confsalesinvoicestatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confsalesinvoicestatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confsalesinvoicestatus.LUUser = UserOfData
                    confsalesinvoicestatus.CRUser = UserOfData
                    confsalesinvoicestatus.LUDate = Date.Now()
                    confsalesinvoicestatus.CRDate = Date.Now()

                    Dim confbankvoucherstatus As tblConfBankVoucherStatus
                    confbankvoucherstatus = ObjectSpace.CreateObject(Of tblConfBankVoucherStatus)
                    confbankvoucherstatus.SerialNo = tst(0)
                    confbankvoucherstatus.StatusNativeName = Replace(tst(1), "'", "")
                    confbankvoucherstatus.StatusForigenName = Replace(tst(2), "'", "")
                    confbankvoucherstatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confbankvoucherstatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confbankvoucherstatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confbankvoucherstatus.LUUser = UserOfData
                    confbankvoucherstatus.CRUser = UserOfData
                    confbankvoucherstatus.LUDate = Date.Now()
                    confbankvoucherstatus.CRDate = Date.Now()
                Next i
            End Using


            ' ConfPaymentStatus.txt is read as 7 records with the same six columns as
            ' DocStatus.txt.
            Rows = 7
            filePath = "scripts\Data\ConfPaymentStatus.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim confpmntstatus As tblConfPaymentStatus
                    confpmntstatus = ObjectSpace.CreateObject(Of tblConfPaymentStatus)
                    ' Unlike the DocStatus tables, SerialNo here is stripped of quotes.
                    confpmntstatus.SerialNo = Replace(tst(0), "'", "")
                    confpmntstatus.StatusNativeName = Replace(tst(1), "'", "")
                    confpmntstatus.StatusForigenName = Replace(tst(2), "'", "")
                    ' Same numeric comparison as in the DocStatus loop, so columns 3 to 5 must
                    ' hold numbers here too.
                    confpmntstatus.MakePositive = IIf(Replace(tst(3), "'", "") = 1, True, False)
                    confpmntstatus.Cancel = IIf(Replace(tst(4), "'", "") = 1, True, False)
                    confpmntstatus.Inverte = IIf(Replace(tst(5), "'", "") = 1, True, False)
                    confpmntstatus.LUUser = UserOfData
                    confpmntstatus.CRUser = UserOfData
                    confpmntstatus.LUDate = Date.Now()
                    confpmntstatus.CRDate = Date.Now()
                Next i
            End Using

            ' Cheque statuses read only columns 0 to 2 and carry no MakePositive, Cancel or
            ' Inverte values.
            Rows = 4
            filePath = "scripts\Data\ConfChequeStatus.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim conchqstatus As tblConfChequeStatus
                    conchqstatus = ObjectSpace.CreateObject(Of tblConfChequeStatus)
                    conchqstatus.SerialNo = Replace(tst(0), "'", "")
                    conchqstatus.StatusNativeName = Replace(tst(1), "'", "")
                    conchqstatus.StatusForigenName = Replace(tst(2), "'", "")

                    conchqstatus.LUUser = UserOfData
                    conchqstatus.CRUser = UserOfData
                    conchqstatus.LUDate = Date.Now()
                    conchqstatus.CRDate = Date.Now()
                Next i
            End Using

            ' Supplier categories must include one whose SerialNo matches 0, because every
            ' supplier loaded at the end is given that row. With no such row, each supplier's
            ' category stays Nothing.
            Rows = 4
            filePath = "scripts\Data\SupplierCategories.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Spc As tblSupplierCategory
                    Spc = ObjectSpace.CreateObject(Of tblSupplierCategory)
                    Spc.SerialNo = Replace(tst(0), "'", "")
                    Spc.NativeName = Replace(tst(1), "'", "")
                    Spc.ForigenName = Replace(tst(2), "'", "")
                    Spc.LUUser = UserOfData
                    Spc.CRUser = UserOfData
                    Spc.LUDate = Date.Now()
                    Spc.CRDate = Date.Now()
                Next i
            End Using

            Rows = 4
            filePath = "scripts\Data\PaymentMethods.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim PaymentMethod As tblPaymentMethod
                    PaymentMethod = ObjectSpace.CreateObject(Of tblPaymentMethod)
                    PaymentMethod.SerialNo = Replace(tst(0), "'", "")
                    PaymentMethod.NativeName = Replace(tst(1), "'", "")
                    PaymentMethod.ForigenName = Replace(tst(2), "'", "")
                    PaymentMethod.LUUser = UserOfData
                    PaymentMethod.CRUser = UserOfData
                    PaymentMethod.LUDate = Date.Now()
                    PaymentMethod.CRDate = Date.Now()
                Next i
            End Using

            ' Company types must include one whose SerialNo matches 3, for the same reason: every
            ' supplier is given that row.
            Rows = 4
            filePath = "scripts\Data\CompanyTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim CT As tblCompanyType
                    CT = ObjectSpace.CreateObject(Of tblCompanyType)
                    CT.SerialNo = Replace(tst(0), "'", "")
                    CT.NativeName = Replace(tst(1), "'", "")
                    CT.ForigenName = Replace(tst(2), "'", "")
                    CT.LUUser = UserOfData
                    CT.CRUser = UserOfData
                    CT.LUDate = Date.Now()
                    CT.CRDate = Date.Now()
                Next i
            End Using

            ' JVoucherTypes.txt and FundTypes.txt each declare FT inside their own loop body, so
            ' the two declarations do not clash.
            Rows = 3
            filePath = "scripts\Data\JVoucherTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim FT As tblJVoucherType
                    FT = ObjectSpace.CreateObject(Of tblJVoucherType)
                    FT.SerialNo = Replace(tst(0), "'", "")
                    FT.NativeName = Replace(tst(1), "'", "")
                    FT.ForigenName = Replace(tst(2), "'", "")
                    FT.LUUser = UserOfData
                    FT.CRUser = UserOfData
                    FT.LUDate = Date.Now()
                    FT.CRDate = Date.Now()
                Next i
            End Using


            Rows = 3
            filePath = "scripts\Data\FundTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim FT As tblFundType
                    FT = ObjectSpace.CreateObject(Of tblFundType)
                    FT.SerialNo = Replace(tst(0), "'", "")
                    FT.NativeName = Replace(tst(1), "'", "")
                    FT.ForigenName = Replace(tst(2), "'", "")
                    FT.LUUser = UserOfData
                    FT.CRUser = UserOfData
                    FT.LUDate = Date.Now()
                    FT.CRDate = Date.Now()
                Next i
            End Using

            ' Main cost centers are loaded before cost centers, whose column 3 is resolved against
            ' them.
            Rows = 9
            filePath = "scripts\Data\MainCostCenters.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim MC As tblMainCostCenter
                    MC = ObjectSpace.CreateObject(Of tblMainCostCenter)
                    MC.SerialNo = Replace(tst(0), "'", "")
                    MC.NativeName = Replace(tst(1), "'", "")
                    MC.ForigenName = Replace(tst(2), "'", "")
                    MC.LUUser = UserOfData
                    MC.CRUser = UserOfData
                    MC.LUDate = Date.Now()
                    MC.CRDate = Date.Now()
                Next i
            End Using

            ' CostCenters.txt is read as 55 records.
            Rows = 55
            filePath = "scripts\Data\CostCenters.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim C As tblCostCenter
                    C = ObjectSpace.CreateObject(Of tblCostCenter)
                    C.SerialNo = Replace(tst(0), "'", "")
                    C.CostCenterNativeName = Replace(tst(1), "'", "")
                    C.CostCenterForigenName = Replace(tst(2), "'", "")
                    ' Column 3 must match the SerialNo of a main cost center loaded above; with no
                    ' match, MainCostCenter stays Nothing.
                    C.MainCostCenter = ObjectSpace.FindObject(Of tblMainCostCenter)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    C.LUUser = UserOfData
                    C.CRUser = UserOfData
                    C.LUDate = Date.Now()
                    C.CRDate = Date.Now()
                Next i
            End Using

            ' Governorates.txt is read as 12 records. No loader below resolves a SerialNo against
            ' this table.
            Rows = 12
            filePath = "scripts\Data\Governorates.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim G As tblGovernorate
                    G = ObjectSpace.CreateObject(Of tblGovernorate)
                    G.SerialNo = Replace(tst(0), "'", "")
                    G.NativeName = Replace(tst(1), "'", "")
                    G.ForigenName = Replace(tst(2), "'", "")


                    G.LUUser = UserOfData
                    G.CRUser = UserOfData
                    G.LUDate = Date.Now()
                    G.CRDate = Date.Now()
                Next i
            End Using

            Rows = 5
            filePath = "scripts\Data\AgencyTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AT As tblAgencyType
                    AT = ObjectSpace.CreateObject(Of tblAgencyType)
                    AT.SerialNo = Replace(tst(0), "'", "")
                    AT.NativeName = Replace(tst(1), "'", "")
                    AT.ForigenName = Replace(tst(2), "'", "")
                    AT.LUUser = UserOfData
                    AT.CRUser = UserOfData
                    AT.LUDate = Date.Now()
                    AT.CRDate = Date.Now()
                Next i
            End Using

            ' Fund source categories are loaded here, but the fund source types below are not
            ' linked to them.
            Rows = 2
            filePath = "scripts\Data\FundSourceCategories.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim G As tblFundSourceCategory
                    G = ObjectSpace.CreateObject(Of tblFundSourceCategory)
                    G.SerialNo = Replace(tst(0), "'", "")
                    G.NativeName = Replace(tst(1), "'", "")
                    G.ForigenName = Replace(tst(2), "'", "")
                    G.LUUser = UserOfData
                    G.CRUser = UserOfData
                    G.LUDate = Date.Now()
                    G.CRDate = Date.Now()
                Next i
            End Using

            ' Fund source types are loaded before FundSources.txt, whose single record resolves
            ' column 3 against them.
            Rows = 9
            filePath = "scripts\Data\FundSourceTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim G As tblFundSourceType
                    G = ObjectSpace.CreateObject(Of tblFundSourceType)
                    G.SerialNo = Replace(tst(0), "'", "")
                    G.NativeName = Replace(tst(1), "'", "")
                    G.ForigenName = Replace(tst(2), "'", "")
                    G.LUUser = UserOfData
                    G.CRUser = UserOfData
                    G.LUDate = Date.Now()
                    G.CRDate = Date.Now()
                Next i
            End Using

            ' One record only. Accounts resolve their column 13 against this table.
            Rows = 1
            filePath = "scripts\Data\FundSources.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim G As tblFundSource
                    G = ObjectSpace.CreateObject(Of tblFundSource)
                    G.SerialNo = Replace(tst(0), "'", "")
                    G.NativeName = Replace(tst(1), "'", "")
                    G.ForigenName = Replace(tst(2), "'", "")


                    ' Column 3 must match the SerialNo of a fund source type loaded above; with no
                    ' match, the reference stays Nothing.
                    G.tblFundSourceType = ObjectSpace.FindObject(Of tblFundSourceType)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    G.LUUser = UserOfData
                    G.CRUser = UserOfData
                    G.LUDate = Date.Now()
                    G.CRDate = Date.Now()
                Next i
            End Using

            ' Main sectors are loaded before sectors, whose column 3 is resolved against them.
            Rows = 11
            filePath = "scripts\Data\MainSectors.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim MSector As tblMainSector
                    MSector = ObjectSpace.CreateObject(Of tblMainSector)
                    MSector.SerialNo = Replace(tst(0), "'", "")
                    MSector.NativeName = Replace(tst(1), "'", "")
                    MSector.ForigenName = Replace(tst(2), "'", "")

                    MSector.LUUser = UserOfData
                    MSector.CRUser = UserOfData
                    MSector.LUDate = Date.Now()
                    MSector.CRDate = Date.Now()
                Next i
            End Using

            Rows = 13
            filePath = "scripts\Data\Sectors.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim Sector As tblSector
                    Sector = ObjectSpace.CreateObject(Of tblSector)
                    Sector.SerialNo = Replace(tst(0), "'", "")
                    Sector.NativeName = Replace(tst(1), "'", "")
                    Sector.ForigenName = Replace(tst(2), "'", "")
                    ' Column 3 must match the SerialNo of a main sector loaded above; with no
                    ' match, MainSector stays Nothing.
                    Sector.MainSector = ObjectSpace.FindObject(Of tblMainSector)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    Sector.LUUser = UserOfData
                    Sector.CRUser = UserOfData
                    Sector.LUDate = Date.Now()
                    Sector.CRDate = Date.Now()
                Next i
            End Using

            ' Account groups are loaded before Accounts.txt, as are the account types and
            ' classifications below. Accounts resolve columns 2 to 4 against these three tables.
            Rows = 46
            filePath = "scripts\Data\AccountGroups.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AGroup As tblAccountGroup
                    AGroup = ObjectSpace.CreateObject(Of tblAccountGroup)
                    AGroup.SerialNo = Replace(tst(0), "'", "")
                    AGroup.NativeName = Replace(tst(1), "'", "")
                    AGroup.ForigenName = Replace(tst(2), "'", "")
                    AGroup.LUUser = UserOfData
                    AGroup.CRUser = UserOfData
                    AGroup.LUDate = Date.Now()
                    AGroup.CRDate = Date.Now()
                Next i
            End Using


            ' Bank voucher types are loaded before transaction types, which resolve column 3
            ' against them.
            Rows = 5
            filePath = "scripts\Data\BVoucherTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim BVT As tblBVoucherType
                    BVT = ObjectSpace.CreateObject(Of tblBVoucherType)
                    BVT.SerialNo = Replace(tst(0), "'", "")
                    BVT.NativeName = Replace(tst(1), "'", "")
                    BVT.ForigenName = Replace(tst(2), "'", "")
                    BVT.LUUser = UserOfData
                    BVT.CRUser = UserOfData
                    BVT.LUDate = Date.Now()
                    BVT.CRDate = Date.Now()
                Next i
            End Using

            Rows = 21
            filePath = "scripts\Data\TransactionTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim TT As TransactionType
                    TT = ObjectSpace.CreateObject(Of TransactionType)
                    TT.SerialNo = Replace(tst(0), "'", "")
                    TT.NativeName = Replace(tst(1), "'", "")
                    TT.ForigenName = Replace(tst(2), "'", "")
                    ' Column 3 must match a bank voucher type loaded above. Column 4 goes into
                    ' transactionType after only removing quotes.
                    TT.tblBVoucherType = ObjectSpace.FindObject(Of tblBVoucherType)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    TT.transactionType = Replace(tst(4), "'", "")
                    TT.LUUser = UserOfData
                    TT.CRUser = UserOfData
                    TT.LUDate = Date.Now()
                    TT.CRDate = Date.Now()
                Next i
            End Using

            ' Only columns 0 and 1 are read, so a balance sheet record needs just two fields and
            ' gets no foreign name.
            Rows = 21
            filePath = "scripts\Data\BalanceSheet.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim B As tblBalanceSheet
                    B = ObjectSpace.CreateObject(Of tblBalanceSheet)
                    B.SerialNo = Replace(tst(0), "'", "")
                    B.NativeName = Replace(tst(1), "'", "")
                    B.LUUser = UserOfData
                    B.CRUser = UserOfData
                    B.LUDate = Date.Now()
                    B.CRDate = Date.Now()
                Next i
            End Using

            Rows = 5
            filePath = "scripts\Data\AccountTypes.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AT As tblAccountType
                    AT = ObjectSpace.CreateObject(Of tblAccountType)
                    AT.SerialNo = Replace(tst(0), "'", "")
                    AT.NativeName = Replace(tst(1), "'", "")
                    AT.ForigenName = Replace(tst(2), "'", "")
                    AT.LUUser = UserOfData
                    AT.CRUser = UserOfData
                    AT.LUDate = Date.Now()
                    AT.CRDate = Date.Now()
                Next i
            End Using

            ' AccountClasses.txt is read as 14 records.
            Rows = 14
            filePath = "scripts\Data\AccountClasses.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim AC As tblAccountClassification
                    AC = ObjectSpace.CreateObject(Of tblAccountClassification)
                    AC.SerialNo = Replace(tst(0), "'", "")
                    AC.NativeName = Replace(tst(1), "'", "")
                    AC.ForigenName = Replace(tst(2), "'", "")
                    AC.LUUser = UserOfData
                    AC.CRUser = UserOfData
                    AC.LUDate = Date.Now()
                    AC.CRDate = Date.Now()
                Next i
            End Using

            ' Each of the 243 records needs at least 15 fields, at indexes 0 to 14; a shorter
            ' record throws IndexOutOfRangeException.
            Rows = 243
            ' Accounts are loaded after every table they point to that this method fills: types,
            ' classifications, groups, balance sheet, funds, activities, cost centers, fund
            ' sources and projects.
            filePath = "scripts\Data\Accounts.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim A As tblAccount
                    A = ObjectSpace.CreateObject(Of tblAccount)
                    ' Column 0 is stored three ways: quote-stripped in SerialNo and AccountID, and
                    ' raw in AccountCode. For the field 'A1', SerialNo and AccountID hold A1
                    ' while AccountCode holds 'A1'.
                    A.SerialNo = Replace(tst(0), "'", "")
                    A.AccountID = Replace(tst(0), "'", "")
                    A.AccountCode = tst(0)
                    A.NativeName = Replace(tst(1), "'", "")
                    ' References resolve by SerialNo against tables loaded earlier in this method.
                    ' tblChangeOfNetAssets, tblCashFlow and no other referenced table are left
                    ' unloaded here, so their rows must already be in the database. Any serial
                    ' without a match leaves that reference Nothing.
                    A.tblAccountType = ObjectSpace.FindObject(Of tblAccountType)(New BinaryOperator("SerialNo", Replace(tst(2), "'", "")), True)
                    A.tblAccountClassification = ObjectSpace.FindObject(Of tblAccountClassification)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    A.tblAccountGroup = ObjectSpace.FindObject(Of tblAccountGroup)(New BinaryOperator("SerialNo", Replace(tst(4), "'", "")), True)
                    ' These flags compare the raw text with "1", so a quoted or padded value such
                    ' as '1' or " 1" gives False.
                    A.Transaction = IIf(tst(5) = "1", True, False)
                    A.Active = IIf(tst(6) = "1", True, False)
                    A.tblBalanceSheet = ObjectSpace.FindObject(Of tblBalanceSheet)(New BinaryOperator("SerialNo", Replace(tst(7), "'", "")), True)
                    A.tblChangeOfNetAssets = ObjectSpace.FindObject(Of tblChangeOfNetAssets)(New BinaryOperator("SerialNo", Replace(tst(8), "'", "")), True)
                    A.tblCashFlow = ObjectSpace.FindObject(Of tblCashFlow)(New BinaryOperator("SerialNo", Replace(tst(9), "'", "")), True)
                    ' Column 10 resolves against the funds from Funds.txt. At this point those
                    ' funds still lack their own debit and credit accounts, which the loop below
                    ' sets.
                    A.tblFund = ObjectSpace.FindObject(Of tblFund)(New BinaryOperator("SerialNo", Replace(tst(10), "'", "")), True)
                    A.tblActivity = ObjectSpace.FindObject(Of tblActivity)(New BinaryOperator("SerialNo", Replace(tst(11), "'", "")), True)
                    A.tblCostCenter = ObjectSpace.FindObject(Of tblCostCenter)(New BinaryOperator("SerialNo", Replace(tst(12), "'", "")), True)
                    A.tblFundSource = ObjectSpace.FindObject(Of tblFundSource)(New BinaryOperator("SerialNo", Replace(tst(13), "'", "")), True)
                    A.tblProject = ObjectSpace.FindObject(Of tblProject)(New BinaryOperator("SerialNo", Replace(tst(14), "'", "")), True)

                    A.LUUser = UserOfData
                    A.CRUser = UserOfData
                    A.LUDate = Date.Now()
                    A.CRDate = Date.Now()
                Next i
            End Using


            ' Both fund accounts are looked up in tblAccount by SerialNo from columns 3 and 4 of
            ' Funds.txt. When no account matches, FindObject returns Nothing and the reference is
            ' left empty instead of failing.
            For Each FundRead As KeyValuePair(Of tblFund, String()) In FundsRead
                FundRead.Key.FundDAccount = ObjectSpace.FindObject(Of tblAccount)(New BinaryOperator("SerialNo", Replace(FundRead.Value(3), "'", "")), True)
                FundRead.Key.FundCAccount = ObjectSpace.FindObject(Of tblAccount)(New BinaryOperator("SerialNo", Replace(FundRead.Value(4), "'", "")), True)
            Next

            ' Records are read at columns 0 to 6 and 14, so each needs at least 15 fields; columns
            ' 7 to 13 are never read. SerialNo keeps quotes, and tblBankBranch is not loaded in
            ' this method.
            Rows = 6
            ' BankAccounts.txt is read as 6 records.
            filePath = "scripts\Data\BankAccounts.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim BnkAc As tblBankAccount
                    BnkAc = ObjectSpace.CreateObject(Of tblBankAccount)
                    BnkAc.SerialNo = tst(0)
                    BnkAc.NativeName = Replace(tst(1), "'", "")
                    BnkAc.ForigenName = Replace(tst(2), "'", "")
                    ' Column 3 resolves against the banks loaded first, from Bank.txt.
                    BnkAc.tblBank = ObjectSpace.FindObject(Of tblBank)(New BinaryOperator("SerialNo", Replace(tst(3), "'", "")), True)
                    BnkAc.tblBankBranch = ObjectSpace.FindObject(Of tblBankBranch)(New BinaryOperator("SerialNo", Replace(tst(4), "'", "")), True)
                    BnkAc.KeyPerson = Replace(tst(5), "'", "")
                    BnkAc.BankAccountNumber = Replace(tst(6), "'", "")
                    ' Column 14 resolves against the funds from Funds.txt.
                    BnkAc.tblFund = ObjectSpace.FindObject(Of tblFund)(New BinaryOperator("SerialNo", Replace(tst(14), "'", "")), True)
                    BnkAc.LUUser = UserOfData
                    BnkAc.CRUser = UserOfData
                    BnkAc.LUDate = Date.Now()
                    BnkAc.CRDate = Date.Now()
                Next i
            End Using

            ' Each of the 462 records needs at least 20 fields, at indexes 0 to 19; columns 6 to 9
            ' and 12 are never read.
            Rows = 462
            ' Suppliers.txt is loaded last because it resolves accounts and funds loaded above.
            filePath = "scripts\Data\Suppliers.txt"
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(filePath)
                MyReader.SetDelimiters(delimiter)
                For i = 0 To Rows - 1
                    tst = MyReader.ReadFields()
                    Dim SupVndr As tblSupplier
                    SupVndr = ObjectSpace.CreateObject(Of tblSupplier)

                    ' SerialNo keeps the raw column, quotes included, while every other text
                    ' column of the supplier is stripped of quotes.
                    SupVndr.SerialNo = tst(0)
                    SupVndr.NativeName = Replace(tst(1), "'", "")
                    SupVndr.ShortName = Replace(tst(2), "'", "")
                    SupVndr.ForigenName = Replace(tst(3), "'", "")
                    SupVndr.language = Replace(tst(4), "'", "")
                    ' The quote-stripped column 5 is compared with tblAccount.SerialNo; no match
                    ' leaves tblAccount Nothing.
                    SupVndr.tblAccount = ObjectSpace.FindObject(Of tblAccount)(New BinaryOperator("SerialNo", Replace(tst(5), "'", "")), True)
                    ' Company type and supplier category are not read from the file. Every
                    ' supplier gets the rows whose SerialNo equals 3 and 0, and every supplier is
                    ' typed as Supplier.
                    SupVndr.tblCompanyType = ObjectSpace.FindObject(Of tblCompanyType)(New BinaryOperator("SerialNo", 3), True)
                    SupVndr.tblSupplierCategory = ObjectSpace.FindObject(Of tblSupplierCategory)(New BinaryOperator("SerialNo", 0), True)
                    ' Every loaded supplier gets the Supplier member of SupplierTypeValues,
                    ' whatever the file holds.
                    SupVndr.SupplierType = tblSupplier.SupplierTypeValues.Supplier
                    SupVndr.CompanyOwners = Replace(tst(10), "'", "")
                    ' Column 11 resolves against funds, as column 14 does for bank accounts.
                    SupVndr.tblFund = ObjectSpace.FindObject(Of tblFund)(New BinaryOperator("SerialNo", Replace(tst(11), "'", "")), True)
                    SupVndr.KeyPerson = Replace(tst(13), "'", "")
                    SupVndr.TelPrimary = Replace(tst(14), "'", "")
                    SupVndr.TelSecondary = Replace(tst(15), "'", "")
                    SupVndr.Country = Replace(tst(16), "'", "")
                    SupVndr.City = Replace(tst(17), "'", "")
                    SupVndr.Zone = Replace(tst(18), "'", "")
                    SupVndr.Street = Replace(tst(19), "'", "")

                    SupVndr.LUUser = UserOfData
                    SupVndr.CRUser = UserOfData
                    SupVndr.LUDate = Date.Now()
                    SupVndr.CRDate = Date.Now()

                Next i
            End Using

            ' Creates one EstablishmentInfo record, with fixed contact values.
            Dim ei As EstablishmentInfo = ObjectSpace.CreateObject(Of EstablishmentInfo)
            ' This row is the marker that the EstablishmentInfo count tests before the loaders.
            ' Once it is committed, later runs skip every file load above, so lines added to the
            ' files afterwards are not loaded by this method.
            ei.NativeName = "Example Accounting Office"
            ei.TelPrimary = "+1 555 0100"
            ei.Email = "info@office.example"

        End If

    End Sub

    ' add stored procedures and triggers to enhance and modify DB logic
    Private Sub UpdateShcema()
#Region "dropproc&triggers"
        ' Everything removed by DropAll.sql is recreated only if its create script below succeeds.
        ' This path and the BankVoucher script are anchored to the application folder, while every
        ' other script uses a path relative to the working directory. Both locations must hold the
        ' same scripts folder.
        Dim dropProc As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\scripts\Schema\Transactions\DropAll.sql")
        ' With silent set to True, ExecuteNonQueryCommand ignores a failing command and the update
        ' continues. Calls with False stop the update on an SQL error, and the scripts after them
        ' do not run.
        ExecuteNonQueryCommand(dropProc, True)
#End Region


#Region "create sp and triggers"
        'create sp & triggers for voucher automatic refrence number
        'BankVoucher
        Dim CreateBVoucherSp As String = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\scripts\Schema\BankVoucher_script.txt")
        ' These create scripts run silently, so a failing one leaves its procedure or trigger
        ' missing without stopping the update.
        ExecuteNonQueryCommand(CreateBVoucherSp, True)

        'Credit
        Dim CreateCreditSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Credit_script.txt")
        ' This path is relative. If the file is missing, ReadAllText throws before the command
        ' runs; the silent flag covers only SQL errors, so the update stops here.
        ExecuteNonQueryCommand(CreateCreditSp, True)

        'Debit
        Dim CreateDebitSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Debit_script.txt")
        ExecuteNonQueryCommand(CreateDebitSp, True)

        'JournalVoucher
        Dim CreateJournalVoucherSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\JournalVoucher_script.txt")
        ExecuteNonQueryCommand(CreateJournalVoucherSp, True)

        'Obligation
        Dim CreateObligationSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Obligation_script.txt")
        ' Obligation create script, read and then run silently like the ones before it.
        ExecuteNonQueryCommand(CreateObligationSp, True)

        'Payment
        Dim CreatePaymentSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Payment_script.txt")
        ExecuteNonQueryCommand(CreatePaymentSp, True)

        'Receipt
        Dim CreateReceiptSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Receipt_script.txt")
        ExecuteNonQueryCommand(CreateReceiptSp, True)

        'SalesInvoice
        Dim CreateSInvoiceSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\SalesInvoice_script.txt")
        ExecuteNonQueryCommand(CreateSInvoiceSp, True)

        'LoadingVoucher
        Dim CreateLoadingVoucherSp As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\LoadingVoucher_script.txt")
        ' LoadingVoucher is the last of the create scripts and is also silent.
        ExecuteNonQueryCommand(CreateLoadingVoucherSp, True)


#End Region


#Region "CreateRateTrigger"
        'create trigger to insert new rate for the currency
        Dim updateCurrencyRateScript As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\CurrencyRate.txt")
        ' The currency rate trigger runs after the voucher create scripts and, like them,
        ' silently.
        ExecuteNonQueryCommand(updateCurrencyRateScript, True)


#End Region

#Region "CreateTransactionsSql"


        ' inv is reused for this script and the two that follow. Each ReadAllText replaces the
        ' text before its own command runs.
        Dim inv As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\AutomaticVoucher.sql")
        ExecuteNonQueryCommand(inv, True)

#End Region


#Region "CreateInvertedVoucherSQL"

        inv = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\InvertedVouchers.txt")
        ExecuteNonQueryCommand(inv, True)
#End Region

#Region "DeleteInvertedJournalVoucher"

        ' Silent like the two scripts before it, and run after InvertedVouchers.txt.
        inv = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\DeleteInvertingJournalVoucher.sql")
        ExecuteNonQueryCommand(inv, True)
#End Region


#Region "CreateTransactionsSqlQuery"

        Dim SQL As String = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\BankVoucherSQLQuery.sql")
        ' This and the other SQLQuery scripts run with silent set to False. An error in any of
        ' them stops the update, and none of the scripts after it run.
        ExecuteNonQueryCommand(SQL, False)


#Region "CreditNote"

        ' The non-silent scripts run in this order: bank voucher, credit, debit, journal, loading,
        ' obligation, payment, receipt, sales invoice, then the three cheque scripts.
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\CreditSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region

#Region "DebitNote"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\DebitSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region

#Region "JVoucher"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\JournalVoucherSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region


#Region "LoadingVoucher"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\LoadingVoucherSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region

#Region "Obligation"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\ObligationSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region

#Region "Payment"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\PaymentSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region


#Region "Receipt"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\ReceiptSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region


#Region "SalesInvoice"

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\SalesInvoiceSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)
#End Region

#Region "Cheque"


        ' The three cheque scripts run after all nine voucher SQLQuery scripts, so each depends on
        ' every one of those having succeeded.
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\BankVoucher_ChequeSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)


        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Payment_ChequeSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)

        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Receipt_ChequeSQLQuery.sql")
        ExecuteNonQueryCommand(SQL, False)


#End Region


#Region "UsersFullName"
        'Add FullName column to Users Table
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\AddFillNameColomnToUsers.sql")
        ' The FullName column must exist before the procedure below runs. Both calls are silent,
        ' so a failure in either is ignored.
        ExecuteNonQueryCommand(SQL, True)

        'Fill FullName column with Serial and Native Name 

        SQL = "Exec FullNameColumnInUsers"
        ' The procedure is called by name and must already exist, either from one of the scripts
        ' above or in the database.
        ExecuteNonQueryCommand(SQL, True)
#End Region


        'Archive Currency 
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\ArchiveCurrency.sql")
        ' Runs with silent set to False, so an error here stops the update before the remaining
        ' scripts run.
        ExecuteNonQueryCommand(SQL, False)

        'ReleaseChequeWhenDeleteBankVoucherD
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\ReleaseChequeWhenDeleteBankVoucherD.sql")
        ' Also non-silent, so if it fails, the permissions script below does not run.
        ExecuteNonQueryCommand(SQL, False)

        'InsertIntoSecuritySystemMemberPermissionsObject 
        SQL = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\InsertIntoSecuritySystemMemberPermissionsObject.sql")
        ' Last step and silent, so an SQL failure here ends UpdateShcema without raising an error.
        ExecuteNonQueryCommand(SQL, True)

#End Region
    End Sub
End Class
