' Seeds and upgrades the store module's database after XAF has brought the schema up to date.
' UpdateDatabaseAfterUpdateSchema drives everything. When the shared HrUpdater flag on
' FundAccountingSys.Module.Updater is True, it registers XPO object types, adds any missing report
' layouts through CreateReport, loads status and price-setting rows from comma-separated files
' through UpdateData, then runs a fixed list of SQL scripts through UpdateShcema. Whatever the
' flag, it then runs every .sql file in scripts\Store and makes sure a StoreSetting with SerialNo
' 1 exists. All objects go into the ObjectSpace handed in by the framework, and every file path
' used is relative to the process's working directory.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Persistent.Validation
Imports Microsoft.VisualBasic.FileIO
Imports FundAccountingSys.Module

''' <summary>
''' Registered as the store module's ModuleUpdater; it declares no fields of its own and works only
''' through the inherited ObjectSpace and ExecuteNonQueryCommand.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater 

    ''' <summary>
    ''' Passes both arguments straight to ModuleUpdater; currentDBVersion is not examined anywhere
    ''' in this class, so the same steps run whatever version the database reports.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
           MyBase.New(objectSpace, currentDBVersion)
      End Sub
    ''' <summary>
    ''' The base update runs first, then the flag-gated seeding block, then the script folder and
    ''' the StoreSetting check, which run on every call regardless of the flag.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        ' Everything up to End If runs only when this shared flag is True; when it is False no
        ' reports, status rows or transaction scripts are touched, but the steps after End If
        ' still run.
        If FundAccountingSys.Module.Updater.HrUpdater Then
            ' The ObjectSpace must be an XPObjectSpace or this CType throws InvalidCastException;
            ' CreateObjectTypeRecords writes the XPO type records for the session's persistent
            ' classes before any objects are created below.
            Call CType(ObjectSpace, XPObjectSpace).Session.CreateObjectTypeRecords()
            ' Each call pairs an embedded layout name with an in-place flag and a StoreReportTypes
            ' value; a name that already exists as a report is skipped, so repeating these calls
            ' on a later update leaves existing layouts as they are.
            CreateReport("_PurchaseVoucher", True, InventoryVoucherReport.StoreReportTypes.PurchaseOrder)
            CreateReport("AutomaticShippedVoucher", True, InventoryVoucherReport.StoreReportTypes.ShippedVoucher)
            CreateReport("BidRequest", True, InventoryVoucherReport.StoreReportTypes.PurchaseBids)
            CreateReport("EntryVoucher", True, InventoryVoucherReport.StoreReportTypes.EntryVoucher)
            CreateReport("InventoryVoucher", True, InventoryVoucherReport.StoreReportTypes.InventoryVoucher)
            ' Item and ItemsByStore are the only two passed False with NotInplace; every other
            ' call marks an in-place report tied to one voucher type.
            CreateReport("Item", False, InventoryVoucherReport.StoreReportTypes.NotInplace)
            CreateReport("ItemsByStore", False, InventoryVoucherReport.StoreReportTypes.NotInplace)
            CreateReport("ProcurementOrder", True, InventoryVoucherReport.StoreReportTypes.ProcurmentOrder)
            CreateReport("PurchaseInvoice", True, InventoryVoucherReport.StoreReportTypes.PurchaseInvoice)
            CreateReport("QuotationRequest", True, InventoryVoucherReport.StoreReportTypes.PurchaseQuotations)
            ' Resource names are used exactly as written, leading underscore and spelling
            ' included, so the embedded file for this call must be named Store.SuupliesOrder.repx.
            CreateReport("SuupliesOrder", True, InventoryVoucherReport.StoreReportTypes.SuppliesOrder)
            CreateReport("ReturnItemsVoucher", True, InventoryVoucherReport.StoreReportTypes.ReturnItemsVoucher)
            CreateReport("DirectEntryVoucher", True, InventoryVoucherReport.StoreReportTypes.DirectEntryVoucher)
            ' UpdateData adds rows to the ObjectSpace and UpdateShcema then sends SQL directly to
            ' the database; a missing data or script file makes either throw and stops the rest of
            ' this method.
            UpdateData()
            UpdateShcema()
        End If
        ' The procedures the store's actions call, one CREATE OR ALTER script each, are installed on
        ' every new or updated database. The folder is relative to the working directory.
        Dim StoreScripts As String = IO.Path.Combine("scripts", "Store")
        ' When the folder is absent this step is skipped without error.
        If My.Computer.FileSystem.DirectoryExists(StoreScripts) Then
            For Each ScriptFile As String In My.Computer.FileSystem.GetFiles(StoreScripts, FileIO.SearchOption.SearchTopLevelOnly, "*.sql")
                ' True runs each script in silent mode, so one failing script does not stop the
                ' ones after it; GetFiles applies no sort, so the run order is whatever the file
                ' system returns and no script here should rely on another having run first.
                ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(ScriptFile), True)
            Next
        End If
        ' Counts StoreSetting rows with SerialNo 1: on a fresh database the count is 0 and one row
        ' is created, and on a later run the count is 1 and nothing changes, so repeated updates
        ' do not add duplicates.
        Dim VersionCount As Integer = ObjectSpace.GetObjectsCount(GetType(StoreSetting), CriteriaOperator.Parse("SerialNo = 1"))
        If VersionCount = 0 Then
            ' Defaults keep all three edit permissions off; no CommitChanges call is made in this
            ' class, so the row stays pending in the ObjectSpace like the other seeded objects.
            Dim obj As StoreSetting = ObjectSpace.CreateObject(Of StoreSetting)()
            obj.CanEditShippedQuantity = False
            obj.CanEditSuppliesOrderQuantity = False
            obj.CanEditDirectEntryVoucherPrices = False
            obj.SerialNo = 1
        End If
    End Sub

    ''' <summary>
    ''' Creates an InventoryVoucherReport from an embedded .repx layout unless a report with the
    ''' same Name already exists. The resource name is "Store." plus the report name plus ".repx",
    ''' so reportName EntryVoucher loads Store.EntryVoucher.repx from this assembly. inBlaceReport
    ''' and reportType are written only onto a newly created report, so changing the arguments in a
    ''' call does not alter a report that is already stored.
    ''' </summary>
    Private Sub CreateReport(ByVal reportName As String, ByVal inBlaceReport As Boolean, ByVal reportType As InventoryVoucherReport.StoreReportTypes)
        Dim Report As InventoryVoucherReport = Nothing
        ' The match is on Name alone, so a second run skips the report only if the saved report's
        ' Name equals reportName.
        Report = ObjectSpace.FindObject(Of InventoryVoucherReport)(New BinaryOperator("Name", reportName))
        If Report Is Nothing Then
            Report = ObjectSpace.CreateObject(Of InventoryVoucherReport)()
            Dim Rep As XafReport = New XafReport()
            Rep.ObjectSpace = ObjectSpace
            Rep.LoadLayout(Me.GetType().Assembly.GetManifestResourceStream("Store." & reportName & ".repx"))
            Rep.ReportName = reportName
            Report.SaveReport(Rep)
            Report.IsInplaceReport = inBlaceReport
            Report.ReportType = reportType
        End If
    End Sub

    ''' <summary>
    ''' Loads seed rows from comma-separated files in scripts\Data, one new object per non-blank
    ''' line, for each status type and for PurchasePriceSetting. No existing record is looked up by
    ''' SerialNo, so each call creates one object for every line again. The parser, sr and sFilePath
    ''' are reused by all sections; sr holds the current line's fields and is overwritten on each
    ''' read.
    ''' </summary>
    Private Sub UpdateData()
        Dim sFilePath As String = ""
        Dim sr As String() = Nothing
        Dim sDelimiters As String = ","
        Dim c As Integer = 0
        Dim Admin As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
        ' Looked up by the exact user name Admin and stamped as creator and last updater on every
        ' status row below; if no such user exists, Admin is Nothing and those fields are assigned
        ' Nothing.
        Admin = ObjectSpace.FindObject(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(New BinaryOperator("UserName", "Admin"))
        '*******************************************************************************************************
        'Update Inventory Voucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\InventoryVoucherStatus.txt"
        ' TextFieldParser opens the file on construction and throws FileNotFoundException if it is
        ' absent; Using closes it even when a row fails to convert.
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                ' ReadFields returns one string per comma-separated field and skips blank lines;
                ' single quotes are ordinary characters to the parser, so the text and flag fields
                ' below strip them with Replace.
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As InventoryVoucherStatus = ObjectSpace.CreateObject(Of InventoryVoucherStatus)
                ' Status lines here hold six fields: serial, native name, foreign name, then the
                ' MakePositive, Cancel and Inverte flags; a line with fewer fields throws
                ' IndexOutOfRangeException on the missing index.
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                ' A flag is True only when the field equals 1 once quotes are removed: the string
                ' is converted to a number for the comparison, so '1' becomes "1" and gives True,
                ' "0" gives False, and a blank or non-numeric field throws InvalidCastException.
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                ' Date.Now is read separately for each field, so LUDate and CRDate on the same row
                ' can differ by a few ticks.
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Shipped Voucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\ShippedVoucherStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As ShippedVoucherStatus = ObjectSpace.CreateObject(Of ShippedVoucherStatus)
                ' Shipped voucher lines use the same six-field layout as the inventory voucher
                ' file.
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Return Items Voucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\ReturnItemsVoucherStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As ReturnItemsVoucherStatus = ObjectSpace.CreateObject(Of ReturnItemsVoucherStatus)
                ' Return items voucher lines also use the six-field layout.
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Purchase Voucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\PurchaseVoucherStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As PurchaseVoucherStatus = ObjectSpace.CreateObject(Of PurchaseVoucherStatus)
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                ' Purchase voucher status lines need a seventh field, index 6, for
                ' TransmitToPurchases; a six-field line would throw here.
                s.TransmitToPurchases = IIf(Replace(sr(6), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Procurement Order Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\ProcurementOrderStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As ProcurementOrderStatus = ObjectSpace.CreateObject(Of ProcurementOrderStatus)
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Purchase Invoice Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\PurchaseInvoiceStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As PurchaseInvoiceStatus = ObjectSpace.CreateObject(Of PurchaseInvoiceStatus)
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update EntryVoucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\EntryVoucherStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As EntryVoucherStatus = ObjectSpace.CreateObject(Of EntryVoucherStatus)
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                ' Entry voucher status lines also carry a seventh field, here read as Stopped, so
                ' they share the purchase voucher's field count but not the meaning of the last
                ' column.
                s.Stopped = IIf(Replace(sr(6), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update EquipmentsRequest Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\EquipmentsRequestStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As EquipmentsRequestStatus = ObjectSpace.CreateObject(Of EquipmentsRequestStatus)
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                ' Equipment request lines carry eleven fields: the usual six, then five flags at
                ' indexes 6 to 10 in the order assigned here.
                s.EquipmintsRequest = IIf(Replace(sr(6), "'", "") = 1, True, False)
                s.ResponsibleApprove = IIf(Replace(sr(7), "'", "") = 1, True, False)
                s.TechnicianApprove = IIf(Replace(sr(8), "'", "") = 1, True, False)
                s.TopManagerApprove = IIf(Replace(sr(9), "'", "") = 1, True, False)
                s.StoreReponsibleApprove = IIf(Replace(sr(10), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now

            End While
        End Using
        '*******************************************************************************************************
        'Update Purchase Price Setting-------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\PurchasePriceSettings.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As PurchasePriceSetting = ObjectSpace.CreateObject(Of PurchasePriceSetting)
                ' Price-setting lines differ from the status files: seven fields, indexes 0 to 6,
                ' assigned by implicit conversion with no quote stripping, and no audit users or
                ' dates are set.
                s.SerialNo = sr(0)
                s.LowerPrice = sr(1)
                s.MiddlePrice1 = sr(2)
                s.MiddlePrice2 = sr(3)
                s.HigherPrice = sr(4)
                s.QuotationRequestNo1 = sr(5)
                s.QuotationRequsetNo2 = sr(6)
            End While
        End Using
        '*******************************************************************************************************
        'Update Direct Entry Voucher Status ---------------------------------------------------------------------
        '*******************************************************************************************************
        sFilePath = "scripts\Data\DirectEntryVoucherStatus.txt"
        Using MyReader As New TextFieldParser(sFilePath)
            MyReader.SetDelimiters(New String() {sDelimiters})
            ' Parse the file
            While MyReader.EndOfData = False
                sr = MyReader.ReadFields
                ' process the row values
                Dim s As DirectEntryVoucherStatus = ObjectSpace.CreateObject(Of DirectEntryVoucherStatus)
                ' Direct entry voucher lines return to the six-field layout and are the last rows
                ' added before control goes back to UpdateDatabaseAfterUpdateSchema.
                s.SerialNo = sr(0)
                s.StatusNativeName = Replace(sr(1), "'", "")
                s.StatusForigenName = Replace(sr(2), "'", "")
                s.MakePositive = IIf(Replace(sr(3), "'", "") = 1, True, False)
                s.Cancel = IIf(Replace(sr(4), "'", "") = 1, True, False)
                s.Inverte = IIf(Replace(sr(5), "'", "") = 1, True, False)
                s.LUUser = Admin
                s.CRUser = Admin
                s.LUDate = Date.Now
                s.CRDate = Date.Now
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Runs a fixed list of SQL files from scripts\Schema\Transactions against the database, in the
    ''' order written and grouped by document type. Each file is read whole and sent as one command
    ''' with silent set to False, so a missing file or a failing script throws and the files after
    ''' it are not run. Unlike the scripts\Store folder, this list does not pick up new files, so a
    ''' new script needs its own ReadAllText and ExecuteNonQueryCommand pair here.
    ''' </summary>
    Private Sub UpdateShcema()
        Dim SqlStr As String
        '***************************************************
        ' Create EquipmintsRequest Trans------------------------------------------------------------
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_EquipmentsRequest_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Insert EquipmintsRequest Trans
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_EquipmentsRequest_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Insert EquipmintsRequest_PriorityTrans
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_EquipmentsRequest_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Inventory Voucher
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_InventoryVoucher_Trans.sql")
        ' The inventory voucher group runs its Trans insert before the header update, while the
        ' procurement order, purchase invoice and entry voucher groups below run their header
        ' update first.
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_InventoryVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Purchase Voucher
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_PurchaseVoucher_Trans.sql")
        ' The purchase voucher group runs four scripts: the Trans insert, the header update, a
        ' detail update, then the priority insert.
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_PurchaseVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\UpdatePurchaseVoucherD.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_PurchaseVoucher_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Shipped Voucher
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_ShippedVoucher_Trans.sql")
        ' The shipped voucher group follows the same Trans, header, priority sequence as the
        ' purchase voucher group, without a detail step.
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_ShippedVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_ShippedVoucher_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Procurement Order
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_ProcurementOrderH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_ProcurementOrder_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_ProcurementOrder_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Purchase Invoice
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_PurchaseInvoiceH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_PurchaseInvoice_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_PurchaseInvoice_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Update Entry Voucher
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_EntryVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_EntryVoucher_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_EntryVoucher_PriorityTrans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        '***************************************************
        'Trans
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_ReturnItemsVoucher_Trans.sql")
        ' From here to the end, the return items, quotation, bid, direct entry and bulk-processing
        ' scripts run as one block; GatherPurchaseVouchers is last, so a script appended after it
        ' runs after every other transaction script.
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_ReturnItemsVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\UpdateQuotationRequestD.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\UpdateBidRequestD.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Update_DirectEntryVoucherH.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\Insert_DirectEntryVoucher_Trans.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\UpdateSupplierInPurchaseVoucher.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\CreateBidsAndQuotation.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\CreateInventoryVoucherItems.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\UpdateQuatationRequestD.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\DivideSuppliesOrder.sql")
        ExecuteNonQueryCommand(SqlStr, False)
        SqlStr = My.Computer.FileSystem.ReadAllText("scripts\Schema\Transactions\GatherPurchaseVouchers.sql")
        ExecuteNonQueryCommand(SqlStr, False)
    End Sub

End Class
