-- NewCatalog.sql: what an installed database of the suite holds for its jobs to run, given to a new
-- catalog after the program's first logon has built its schema (that logon ends the program). The
-- SQL Server stand-in runs it on a catalog of its data folder from its command line (README):
--     dotnet stubs/SqlServer/bin/Debug/SqlServer.dll --run ./data Optimus stubs/SqlServer/NewCatalog.sql
-- It holds the users Admin (an administrative role), clerk (a role with every flag but IsDirector:
-- ctrDocStatus hides the stage actions from administrative roles, and IsDirector excludes the stage
-- flags) and director (a role with IsDirector, whose Update Status the workflows ask for), all with the
-- password pw; the general settings
-- row; the current year's period; the default currency; the months; the voucher counters; the header
-- reports; the payment methods and journal voucher types; clerk's right to move the store documents
-- (UpdateStatus on their classes); and the status stages of every document
-- kind of every part (Assets' own statuses come from its updater). No business documents.
-- One batch: it ends with an error, and changes nothing, on a catalog that already has users.
SET NOCOUNT ON
IF EXISTS (SELECT * FROM SecuritySystemUser)
BEGIN
    RAISERROR (N'The catalog already holds users: NewCatalog.sql gives only a new catalog its rows.', 16, 1)
    RETURN
END

-- Type ids of the classes stored in tables of a class hierarchy (column ObjectType).
CREATE TABLE #types (TypeName nvarchar(200), AssemblyName nvarchar(100))
INSERT INTO #types VALUES
    (N'DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser', N'DevExpress'),
    (N'HR.HrEmployee', N'HR'),
    (N'FundAccountingSys.Module.ExtendedSecurityRole', N'FundAccountingSys.Module'),
    (N'HR.GeneralSetting', N'HR'),
    (N'FundAccountingSys.Module.tblCurrency', N'FundAccountingSys.Module'),
    (N'FundAccountingSys.Module.tblPaymentMethod', N'FundAccountingSys.Module'),
    (N'FundAccountingSys.Module.tblJVoucherType', N'FundAccountingSys.Module'),
    (N'DevExpress.Persistent.BaseImpl.ReportData', N'DevExpress'),
    (N'FundAccountingSys.Module.CustomTypePermissionObject', N'FundAccountingSys.Module')
INSERT INTO XPObjectType (TypeName, AssemblyName)
    SELECT TypeName, AssemblyName FROM #types t WHERE NOT EXISTS (SELECT * FROM XPObjectType x WHERE x.TypeName = t.TypeName)

-- The default currency (every part's default) and the first year.
DECLARE @Currency uniqueidentifier = NEWID()
INSERT INTO BasicDefinitionObject (Oid, SerialNo, NativeName, ForigenName, OptimisticLockField, ObjectType)
    VALUES (@Currency, 1, N'شيكل', N'Shekel', 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'FundAccountingSys.Module.tblCurrency'))
INSERT INTO tblCurrency (Oid, CurrencySign, CurrencyRate, OldRate, isDefault, RateChanged, StoreDefaultCurrency, StoreCurrencyRate, HrDefaultCurrency, HrCurrencyRate, RMISDefaultCurrency, RMISCurrencyRate, _isNew)
    VALUES (@Currency, N'₪', 1, 1, 1, 0, 1, 1, 1, 1, 1, 1, 0)
INSERT INTO Period (Oid, Active, Interval, FirstDay, LastDay, OptimisticLockField)
    VALUES (NEWID(), 0, YEAR(GETDATE()), DATEFROMPARTS(YEAR(GETDATE()), 1, 1), DATEFROMPARTS(YEAR(GETDATE()), 12, 31), 0)

-- Roles and users: SHA-256 of the password in base 64, as the security system stores it ('pw').
DECLARE @Password nvarchar(100) = N'MMlS+rEiw/l1nwKm2Vw3WLJGtP7iOZV7LU/uRuJhcMQ='
DECLARE @RoleType int = (SELECT OID FROM XPObjectType WHERE TypeName = N'FundAccountingSys.Module.ExtendedSecurityRole')
DECLARE @Admins uniqueidentifier = NEWID(), @Clerks uniqueidentifier = NEWID(), @Directors uniqueidentifier = NEWID()
DECLARE @Admin uniqueidentifier = NEWID(), @Clerk uniqueidentifier = NEWID(), @Director uniqueidentifier = NEWID()
INSERT INTO SecuritySystemRole (Oid, Name, IsAdministrative, CanEditModel, OptimisticLockField, ObjectType) VALUES
    (@Admins, N'Administrators', 1, 0, 0, @RoleType),
    (@Clerks, N'Clerks', 0, 0, 0, @RoleType),
    (@Directors, N'Directors', 0, 0, 0, @RoleType)
INSERT INTO ExtendedSecurityRole (Oid) VALUES (@Admins)
INSERT INTO ExtendedSecurityRole (Oid, IsDirector) VALUES (@Directors, 1)
INSERT INTO ExtendedSecurityRole (Oid, IsPurchasesEmp, IsPurchasesManager, IsBudgetOfficial, IsTopManager, IsStoreManager,
    CanStopPurchaseVoucher, CanRejectSuppliesOrder, CanRejectPurchaseVoucher, BSCanAudit, BSCanPostVoucher, BSCanInvertVoucher,
    CanInvertVoucher, IsAuditor, IsTransmitter, IsPaymentAccepter, IsPaymentTransmitter, IsApprover, CanExport, CanPrint,
    AccessApprovalHistory, IsEmployee, IsSupervisor, PostJournalVoucher, PostObligationVoucher, PostReceiptVoucher,
    PostPaymentVoucher, PostBankVoucher, PostDebitVoucher, PostCreditVoucher, PostSalesInvoiceVoucher, PostLoadingVoucher,
    PostComplexReceiptVoucher, PostComplexPaymentVoucher, PostRMISInvoice, CanPostFuelConsumption, CanPostTransportVoucher,
    AuditJournalVoucher, AuditObligationVoucher, AuditReceiptVoucher, AuditPaymentVoucher, AuditBankVoucher, AuditDebitVoucher,
    AuditCreditVoucher, AuditSalesInvoiceVoucher, AuditLoadingVoucher, AuditComplexReceipt, AuditComplexPayment,
    CanInvertJournalVoucher, CanInvertObligationVoucher, CanInvertReceiptVoucher, CanInvertPaymentVoucher, CanInvertBankVoucher,
    CanInvertDebitVoucher, CanInvertCreditVoucher, CanInvertSalesInvoiceVoucher, CanInvertLoadingVoucher,
    CanInvertComplexReceiptVoucher, CanInvertComplexPaymentVoucher, CanEditItemPrice, ReceiptVoucherViewPermission,
    RevenueInvoiceViewPermission, TransferCancellationNote, AcceptCancellationNote, AcceptAgreementStatusPermission,
    cancelRMISReceiptVoucher, CanCancelApprovedSalary)
    VALUES (@Clerks, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1,
        1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1)
-- clerk is also an employee (the store's observer and requester is the logged-on employee)
INSERT INTO SecuritySystemUser (Oid, UserName, StoredPassword, IsActive, ChangePasswordOnFirstLogon, OptimisticLockField, ObjectType) VALUES
    (@Admin, N'Admin', @Password, 1, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser')),
    (@Clerk, N'clerk', @Password, 1, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'HR.HrEmployee')),
    (@Director, N'director', @Password, 1, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser'))
INSERT INTO tblEmployee (Oid, SerialNo, NativeName, ForigenName, CalcBalance) VALUES (@Clerk, 1, N'clerk', N'clerk', 0)
INSERT INTO HrEmployee (Oid, IsEmployee, Currency) VALUES (@Clerk, 1, @Currency)
INSERT INTO SecuritySystemUserUsers_SecuritySystemRoleRoles (Oid, Roles, Users, OptimisticLockField) VALUES
    (NEWID(), @Admins, @Admin, 0),
    (NEWID(), @Clerks, @Clerk, 0),
    (NEWID(), @Directors, @Director, 0)
-- the clerks' type permissions: the store documents' custom operation UpdateStatus (ctrStoreDocStatus asks
-- for it) and reading the priority transactions (Multi_Tasking_Controller)
CREATE TABLE #perm (Oid uniqueidentifier, TargetType nvarchar(200), UpdateStatus bit)
INSERT INTO #perm VALUES (NEWID(), N'Store.InventoryVoucherH', 1), (NEWID(), N'Store.EquipmentsRequestH', 1),
    (NEWID(), N'Store.PurchaseVoucherH', 1), (NEWID(), N'Store.ProcurementOrderH', 1), (NEWID(), N'Store.EntryVoucherH', 1),
    (NEWID(), N'Store.PurchaseInvoiceH', 1), (NEWID(), N'Store.ReturnItemsVoucherH', 1), (NEWID(), N'Store.DirectEntryVoucherH', 1),
    (NEWID(), N'Store.StoreVouchersPriorityTrans', 0)
INSERT INTO SecuritySystemTypePermissionObject (Oid, TargetTypeFullName, AllowRead, AllowWrite, AllowCreate, AllowDelete, AllowNavigate, Owner, OptimisticLockField, ObjectType)
    SELECT Oid, TargetType, 1, UpdateStatus, UpdateStatus, 0, UpdateStatus, @Clerks, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'FundAccountingSys.Module.CustomTypePermissionObject') FROM #perm
INSERT INTO CustomTypePermissionObject (Oid, UpdateStatus, AllowPrint) SELECT Oid, UpdateStatus, 0 FROM #perm

-- Settings rows: HR's general settings (every part reads them) and RMIS's (a municipality).
DECLARE @Settings uniqueidentifier = NEWID()
INSERT INTO BasicDefinition (Oid, SerialNo, OptimisticLockField, ObjectType) VALUES (@Settings, 1, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'HR.GeneralSetting'))
INSERT INTO GeneralSetting (Oid) VALUES (@Settings)
-- the values the HR updater gives the row on every update of an installed database (008 Updater.vb:87)
UPDATE GeneralSetting SET ArabicForMonthlyBalance = N'رصيد شهري',
    ArabicForRatioFromBasic = N' نسبة من الأساسي ',
    ArabicForRatioFromTotal = N' نسبة من الإجمالي ',
    ArabicForRatioFromNet = N' نسبة من الصافي ',
    ArabicForAdditionValues = N'إضافات',
    ArabicForDeductionValues = N'حسومات',
    ArabicForDeductVacation = N' (خصم بدل إجازة سنوية) ',
    ArabicForDeductSickVacation = N' (خصم بدل إجازة مرضية) ',
    ArabicForOverTime = N'عمل إضافي',
    ArabicForLossTime = N'نقص العمل',
    ArabicForLeaves = N'مغادرات',
    ArabicForPaid = N' تسديد ',
    ArabicFor_ForMonth = N' عن شهر ',
    ArabicForUpdateOn = N' تعديل على ',
    ArabicForNewEmployeeOrStoped = N' موظف جديد أو كان متوقف ',
    MaximumYear = 2090,
    MinimumYear = 2005
INSERT INTO RMIS_Settings (Oid, Company_Type, OptimisticLockField) VALUES (NEWID(), 2, 0)

-- The report headers every report loads as its header subreport, where the updaters made none.
INSERT INTO ReportData (Oid, Name, ReportName, IsInplaceReport, OptimisticLockField, ObjectType)
    SELECT NEWID(), n, n, 0, 0, (SELECT OID FROM XPObjectType WHERE TypeName = N'DevExpress.Persistent.BaseImpl.ReportData')
    FROM (SELECT N'Header' AS n UNION ALL SELECT N'LandscapeHeader' UNION ALL SELECT N'A4Header') h
    WHERE NOT EXISTS (SELECT 1 FROM ReportData r WHERE r.Name = h.n AND r.GCRecord IS NULL)

-- Payment methods and journal voucher types, by the serial numbers the code reads.
CREATE TABLE #defs (Oid uniqueidentifier, TypeName nvarchar(200), SerialNo int, NativeName nvarchar(100), ForigenName nvarchar(100))
INSERT INTO #defs VALUES
    (NEWID(), N'FundAccountingSys.Module.tblPaymentMethod', 0, N'نقدي', N'Cash'),
    (NEWID(), N'FundAccountingSys.Module.tblPaymentMethod', 1, N'شيك', N'Cheque'),
    (NEWID(), N'FundAccountingSys.Module.tblPaymentMethod', 2, N'حوالة', N'Transfer'),
    (NEWID(), N'FundAccountingSys.Module.tblJVoucherType', 0, N'افتتاحي', N'Opening'),
    (NEWID(), N'FundAccountingSys.Module.tblJVoucherType', 1, N'عادي', N'Normal')
INSERT INTO BasicDefinitionObject (Oid, SerialNo, NativeName, ForigenName, OptimisticLockField, ObjectType)
    SELECT d.Oid, d.SerialNo, d.NativeName, d.ForigenName, 0, x.OID FROM #defs d JOIN XPObjectType x ON x.TypeName = d.TypeName
INSERT INTO tblPaymentMethod (Oid) SELECT Oid FROM #defs WHERE TypeName = N'FundAccountingSys.Module.tblPaymentMethod'
INSERT INTO tblJVoucherType (Oid) SELECT Oid FROM #defs WHERE TypeName = N'FundAccountingSys.Module.tblJVoucherType'

-- The months, every kind of voucher open.
INSERT INTO OpenedClosedMonths (Oid, MonthOrder, NativeName, ForigenName, ComplexReceipt, ComplexPayment, ObligationVoucher, SalesInvoice,
    ReceiptVoucher, PaymentVoucher, JournalVoucher, DebitNote, CreditNote, BankVoucher, LoadingVoucher, OptimisticLockField)
    SELECT NEWID(), m, a, e, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 0 FROM (
        SELECT 1 AS m, N'كانون الثاني' AS a, N'January' AS e UNION ALL SELECT 2, N'شباط', N'February' UNION ALL
        SELECT 3, N'آذار', N'March' UNION ALL SELECT 4, N'نيسان', N'April' UNION ALL SELECT 5, N'أيار', N'May' UNION ALL
        SELECT 6, N'حزيران', N'June' UNION ALL SELECT 7, N'تموز', N'July' UNION ALL SELECT 8, N'آب', N'August' UNION ALL
        SELECT 9, N'أيلول', N'September' UNION ALL SELECT 10, N'تشرين الأول', N'October' UNION ALL
        SELECT 11, N'تشرين الثاني', N'November' UNION ALL SELECT 12, N'كانون الأول', N'December') months

-- The voucher counters the workflows number from (SerialNo as the code looks them up).
INSERT INTO tblCounter (Oid, SerialNo, VoucherType, InitialCounter, OptimisticLockField)
    SELECT NEWID(), n, t, 1, 0 FROM (
        SELECT 1 AS n, N'Journal Voucher' AS t UNION ALL SELECT 2, N'Obligation' UNION ALL SELECT 3, N'Receipt' UNION ALL
        SELECT 4, N'Payment' UNION ALL SELECT 5, N'Bank Voucher' UNION ALL SELECT 6, N'Debit Note' UNION ALL
        SELECT 7, N'Credit Note' UNION ALL SELECT 8, N'Loading Voucher' UNION ALL SELECT 9, N'Sales Invoice' UNION ALL
        SELECT 10, N'Inventory Voucher' UNION ALL SELECT 14, N'Entry Voucher' UNION ALL SELECT 16, N'Return Items Voucher' UNION ALL
        SELECT 17, N'Direct Entry Voucher') counters

-- Status stages: a new document takes the first stage; the workflow moves it one SerialNo up, numbers it at
-- MakePositive, and treats Cancel and Inverte stages as cancelled and reversed. #s holds one kind's stages.
CREATE TABLE #s (SerialNo int, NativeName nvarchar(100), ForigenName nvarchar(100), MakePositive bit, Cancel bit, Inverte bit)

-- the accounting vouchers (ctrDocStatus: 0 Audit, 1 Transmit, 2 Approve or Invert)
INSERT INTO #s VALUES (0, N'مدخل', N'Entered', 0, 0, 0), (1, N'مدقق', N'Audited', 0, 0, 0), (2, N'مرحل', N'Posted', 1, 0, 0),
    (3, N'ملغى', N'Cancelled', 0, 1, 0), (4, N'معكوس', N'Inverted', 0, 0, 1)
INSERT INTO tblConfJournalVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfObligationStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfReceiptStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfSalesInvoiceStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfDebitNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfCreditNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfBankVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfComplexReceiptStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfComplexPaymentStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfFundNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s

-- payment vouchers (0 Audit, 1 Transmit, 2 Transmit Payment, 3 Accept Payment, 4 Approve)
DELETE FROM #s
INSERT INTO #s VALUES (0, N'مدخل', N'Entered', 0, 0, 0), (1, N'مدقق', N'Audited', 0, 0, 0), (2, N'مرحل', N'Transmitted', 0, 0, 0),
    (3, N'معتمد من المحاسب', N'Approved by accountant', 0, 0, 0), (4, N'معتمد من الرئيس', N'Approved by chairman', 0, 0, 0), (5, N'مدفوع', N'Paid', 1, 0, 0)
INSERT INTO tblConfPaymentStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s

-- claims, transport vouchers and fuel consumption (posting, deletion)
DELETE FROM #s
INSERT INTO #s VALUES (0, N'مدخل', N'Entered', 0, 0, 0), (1, N'مرحل', N'Posted', 1, 0, 0), (2, N'محذوف', N'Deleted', 0, 1, 0)
INSERT INTO ClaimConfStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO TransportVoucherConfStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO FuelConsumptionConfStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s

-- budgeting vouchers (BSDocStatus: 0 Audit, 1 Transmit, 2 Invert)
DELETE FROM #s
INSERT INTO #s VALUES (0, N'مدخل', N'Entered', 0, 0, 0), (1, N'مدقق', N'Audited', 0, 0, 0), (2, N'مرحل', N'Posted', 1, 0, 0)
INSERT INTO BSConfExpensesVocuher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfRevenuesVoucher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfRepaymentsVocuher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfJournalVocuherDoc (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfCollectionsVoucher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfBudgetAmendmentExpensesVoucher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO BSConfBudgetAmendmentRevenueVoucher (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s

-- revenue (RMIS) documents
DELETE FROM #s
INSERT INTO #s VALUES (0, N'جديد', N'New', 0, 0, 0), (1, N'مرحل', N'Posted', 1, 0, 0), (2, N'ملغي', N'Cancelled', 0, 1, 0), (3, N'معكوس', N'Reversed', 0, 0, 1)
INSERT INTO tblConfRMISReceiptVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, 0 FROM #s
INSERT INTO tblConfRMISCreditNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, 0 FROM #s WHERE SerialNo < 3
INSERT INTO tblConfRMISDebitNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, 0 FROM #s WHERE SerialNo < 2
INSERT INTO tblConfRMISCancellationNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, OptimisticLockField) VALUES
    (NEWID(), 0, N'جديد', N'New', 0), (NEWID(), 1, N'محول لليوميات', N'Transferred to journals', 0), (NEWID(), 2, N'مقبول', N'Accepted', 0)
INSERT INTO tblConfRMISRevenueInvoiceStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, OptimisticLockField) VALUES
    (NEWID(), 0, N'جديدة', N'New', 0, 0), (NEWID(), 1, N'دورية', N'Periodic', 0, 0), (NEWID(), 2, N'مرحلة', N'Posted', 1, 0),
    (NEWID(), 3, N'ملغاة', N'Cancelled', 0, 0), (NEWID(), 4, N'معتمدة', N'Accepted', 0, 0)
INSERT INTO tblConfRMISStartingNoteStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, OptimisticLockField) VALUES
    (NEWID(), 0, N'جديد', N'New', 0, 0), (NEWID(), 1, N'مثبت', N'Locked', 0, 0), (NEWID(), 2, N'مرحل', N'Posted', 1, 0), (NEWID(), 3, N'ملغي', N'Cancelled', 0, 0)

-- store documents (ctrStoreDocStatus: a new document takes stage 1)
DELETE FROM #s
INSERT INTO #s VALUES (1, N'مدخل', N'Draft', 0, 0, 0), (2, N'معتمد', N'Confirmed', 1, 0, 0)
INSERT INTO ReturnItemsVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO ProcurementOrderStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO ShippedVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO ReturnIncomeItemsVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO tblConfLoadingVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s
INSERT INTO PurchaseInvoiceStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField)
    SELECT NEWID(), SerialNo, NativeName, ForigenName, MakePositive, Cancel, Inverte, 0 FROM #s UNION ALL SELECT NEWID(), 3, N'محذوف', N'Deleted', 0, 1, 0, 0
INSERT INTO InventoryVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) VALUES
    (NEWID(), 1, N'مدخل', N'Entered', 0, 0, 0, 0), (NEWID(), 2, N'مدقق', N'Audited', 0, 0, 0, 0), (NEWID(), 3, N'مرحل', N'Transfered', 1, 0, 0, 0)
INSERT INTO EntryVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, Stopped, OptimisticLockField) VALUES
    (NEWID(), 1, N'مدخل', N'Draft', 0, 0, 0, 0, 0), (NEWID(), 2, N'معتمد', N'Confirmed', 1, 0, 0, 0, 0), (NEWID(), 3, N'موقوف', N'Stopped', 1, 0, 0, 1, 0)
INSERT INTO DirectEntryVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, OptimisticLockField) VALUES
    (NEWID(), 1, N'مدخل', N'Draft', 0, 0, 0, 0), (NEWID(), 2, N'مدقق', N'Audited', 0, 0, 0, 0), (NEWID(), 3, N'معتمد', N'Confirmed', 1, 0, 0, 0),
    (NEWID(), 4, N'محذوف', N'Deleted', 0, 1, 0, 0)
INSERT INTO PurchaseVoucherStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte, TransmitToPurchases, OptimisticLockField) VALUES
    (NEWID(), 1, N'مدخل', N'Draft', 0, 0, 0, 0, 0), (NEWID(), 2, N'محول للمشتريات', N'Transmitted to purchases', 0, 0, 0, 1, 0),
    (NEWID(), 3, N'مشترى', N'Purchased', 1, 0, 0, 0, 0)
INSERT INTO EquipmentsRequestStatus (Oid, SerialNo, StatusNativeName, StatusForigenName, MakePositive, Cancel, Inverte,
    EquipmintsRequest, ResponsibleApprove, TechnicianApprove, TopManagerApprove, StoreReponsibleApprove, OptimisticLockField) VALUES
    (NEWID(), 1, N'طلب', N'Request', 0, 0, 0, 1, 0, 0, 0, 0, 0),
    (NEWID(), 2, N'موافقة المسؤول', N'Responsible approval', 0, 0, 0, 0, 1, 0, 0, 0, 0),
    (NEWID(), 3, N'موافقة الفني', N'Technician approval', 0, 0, 0, 0, 0, 1, 0, 0, 0),
    (NEWID(), 4, N'موافقة المدير', N'Top manager approval', 0, 0, 0, 0, 0, 0, 1, 0, 0),
    (NEWID(), 5, N'موافقة أمين المستودع', N'Store approval', 0, 0, 0, 0, 0, 0, 0, 1, 0),
    (NEWID(), 6, N'معتمد', N'Approved', 1, 0, 0, 0, 0, 0, 0, 0, 0),
    (NEWID(), 7, N'مشتريات', N'Purchasing', 1, 0, 0, 0, 0, 0, 0, 0, 0),
    (NEWID(), 8, N'مراقب', N'Observer assigned', 1, 0, 0, 0, 0, 0, 0, 0, 0),
    (NEWID(), 9, N'منتهي', N'Done', 1, 0, 0, 0, 0, 0, 0, 0, 0)
