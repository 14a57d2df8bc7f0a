' Rebuilds the navigation entries that LicenseProgramDescription holds for the licence type stored
' in GeneralSetting; this is a private step of the partial Updater class, which derives from the
' XAF ModuleUpdater. The one method sends every statement as raw SQL text through the inherited
' ExecuteNonQueryCommand, and each call is a separate round trip. No data passes between the
' statements in .NET: the database resolves the licence type and the Oids itself. The entry data
' exists only as literals inside the SQL strings, so changing an entry means editing its statement
' text.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Xpo.DB.Exceptions
Imports DevExpress.Persistent.Validation
Partial Public Class Updater
    Inherits DevExpress.ExpressApp.Updating.ModuleUpdater


#Region "updateHrNavigation"
    ''' <summary>
    ''' Rebuilds the navigation list for the licence type held in GeneralSetting by deleting that
    ''' type's rows and inserting the full set again. Running it on every upgrade therefore leaves
    ''' one copy of each entry rather than adding another copy each time. Rows belonging to other
    ''' licence types are never touched by the delete. After a clean run the current licence type
    ''' has 73 rows: 58 with Visible 1 and 15 with Visible 0.
    ''' </summary>
    Private Sub updateHrNavigation()
        ' The delete has to run before the inserts. Every insert uses the same licence type, so a
        ' delete run afterwards would also remove the new rows. The "=" subquery expects
        ' GeneralSetting to hold exactly one row. With two or more rows, SQL Server rejects the
        ' subquery and nothing is deleted. With no row, the subquery yields NULL, the comparison
        ' matches nothing, and the old rows stay.
        ExecuteNonQueryCommand(" delete from LicenseProgramDescription  where LicenseProgramType = ( select LicenseSystemType from GeneralSetting ) ", True)
        ' The True argument runs each statement in silent mode, so an error is logged and the
        ' method goes on with the next statement. A failed delete therefore leaves the old rows
        ' beside the new ones, and a failed insert simply drops that one entry. Each call is a
        ' separate command, so a run that stops partway keeps only the entries inserted up to that
        ' point. NEWID() gives every row a new Oid on each run, so an entry keeps its SerialNo and
        ' NavigationName across upgrades but never its Oid. The licence type is read from
        ' GeneralSetting again inside every insert. If that table is empty, the value is NULL, and
        ' the insert either stores NULL or fails, depending on whether the column accepts NULL.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 1,'Definitions','التعريفات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' An entry with Visible 0 still gets its row; it is kept in the list and flagged hidden
        ' rather than left out. SerialNo runs from 1 to 73 with no gaps or repeats, and the
        ' statements insert the entries in that same order.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 2,'EmployeesInformationList','معلومات الموظفين',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' The Arabic names are written as plain '...' literals, not N'...' literals, so SQL Server
        ' converts them through the code page of the database's default collation before storing
        ' them. They arrive intact only when that code page can represent Arabic characters.
        ' Otherwise the characters are replaced even if ArabicName is an nvarchar column.
        ' Prefixing a literal with N would carry it through as Unicode.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 3,'EmployeesDetailsList','تفاصيل الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' Each value is pasted directly into the SQL text between single quotes. A name that
        ' contains an apostrophe must therefore have it doubled (''), or that statement becomes
        ' invalid SQL. Because of silent mode, the run would then continue without that entry
        ' instead of stopping.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 4,'EmployeeBasicInformationNavigation','بطاقة الموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' This NavigationName ends in a space, and the space is stored as written. SQL Server's =
        ' comparison ignores trailing spaces, so a query for 'UserRole' still finds this row. An
        ' ordinal .NET string comparison against the value read back would treat the two as
        ' different.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 5,'UserRole ','صلاحيات الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 6,'EmployeeArchive ','أرشيف الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' In the first eleven entries, seven are hidden: SerialNo 2, 3, 5, 6, 9, 10 and 11. Only
        ' 1, 4, 7 and 8 carry Visible 1. Each flag is a literal in its own statement, so
        ' neighbouring entries have no effect on one another's value.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 7,'EmployeeVacationBalance','رصيد الإجازات السنوية للموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 8,'EmployeeSickLeaveBalance','رصيد الإجازات المرضية للموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 9,'EmployeesAllowances','علاوات الموظف ',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 10,'EmployeeRetirementFund','صندوق تقاعد الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 11,'EmployeeSavingFund ','صندوق توفير الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 12,'Cities','المدن',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' To rename an entry, edit its NavigationName literal. On the next run the delete removes
        ' the row with the old name and this statement inserts the new name. No row with the old
        ' name survives, and the count stays at 73.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 13,'DepartmentsAndSubDepartment ','الدوائر والأقسام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 14,'JobTitle ','المسمى الوظيفي',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 15,'Procedures','الإجراءات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 16,'SalaryFolder','الرواتب',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 17,'Salary','إحتساب الراتب',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' To show this entry, change its literal 0 to 1. The next run deletes the old hidden row
        ' and inserts a visible one, so the totals become 59 visible and 14 hidden.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 18,'SalaryTransfer','تحويل الراتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 19,'EndOfServiceGratuity','مكافئة نهاية الخدمة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 20,'EmployeesProductivity','عمولات الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' This name and the one in the next statement differ only by the _Copy suffix and the
        ' trailing space, so they are separate rows with separate SerialNo values. Nothing here
        ' checks NavigationName for duplicates. Two statements with the same name would both
        ' insert unless a constraint on the table prevents it.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 21,'EmployeeSalaryBonusesAndDeductionsView_Copy ','اضافات واقتطاعات الراتب',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 22,'EmployeeSalaryBonusesAndDeductionsView','إضافات وإقتطاعات الموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 23,'EmployeeLoans','طلب قرض أو قسط',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 24,'EmployeeLoansForSupervisor','معالجة القروض والأقساط',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 25,'StopOrPaidEmployeeLoansForSupervisor','القروض المتوقفة أو المدفوعة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' Deleting one of these statements removes its entry on the next run, because the delete
        ' clears every row of this licence type and nothing adds that entry back. The SerialNo
        ' values of the later statements do not shift, so the sequence would have a gap until they
        ' are renumbered by hand.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 26,'Vacations','الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 27,'AllVacations ','طلب إجازة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 28,'VacationForSupervisor','إدارة طلبات الإجازة من قبل المسؤول',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 29,'VacationForHr','إدارة طلبات الإجازة من قبل شؤون الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 30,'CalculateVacations','إحتساب الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 31,'Leave','المغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 32,'AllLeaves','طلب مغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 33,'LeavesForSupervisor','إدارة طلبات المغادرة من قبل المسرؤول',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' This is one of the longest ArabicName values. If any name is longer than the column
        ' allows, SQL Server rejects that single insert with a truncation error. Silent mode then
        ' skips only that entry, and the other rows are still inserted.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 34,'LeaveForHR','إدارة طلبات المغادرة من قبل شوؤن الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 35,'AdministrativeForm','نماذج إدارية',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 36,'Models','نماذج',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 37,'JobApplicationsFormsList','نموذج طلب وظيفة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 38,'AnotherProcedures','إجراءات أخرى',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 39 is one of three hidden entries that stand alone among visible ones; 18 and
        ' 59 are the other two. The remaining twelve hidden entries lie in the runs 2 to 11 and 51
        ' to 55.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 39,'YearlyAllowance','العلاوة السنوية',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 40,'AddBonusesForAllEmployee_View','إضافة زيادات للموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 41,'HolidayForAll','عطلة للموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 42,'TimeAttendance','مراقب الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 43,'TimesEmployeeTable','كشف الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 44,'ClockData','بيانات الساعة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 45,'CreateEmployeesPlan','خطة دوام الموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 46,'ManageAbsenceDays','إدارة أيام الغياب',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 47,'ManageEmployeeOvertimes','إدارة العمل الإضافي',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 48,'ManageEmployeeLossTimes','إدارة نقص الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 49 and 50 are ordinary visible entries. The name 'GeneralSetting' here is only
        ' a string value stored in the row. The subquery at the end of each statement separately
        ' reads the GeneralSetting table.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 49,'PayrollSetting','الإعدادات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 50,'GeneralSetting','الإعداد العام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' From here through SerialNo 55 there are five hidden entries in a row, the longest such
        ' run after the one at the start. Together with 2 to 11 (seven hidden), 18, 39 and 59,
        ' these account for all fifteen entries stored with Visible 0.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 51,'GeneralSettingForLinkWithFund','إعدادات الربط مع النظام المالي المركزي',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 52,'GeneralSettingForAdmin','الإعدادات الأساسية (لمسؤول النظام)',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 53,'LicenseProgramType','نوع ترخيص النظام',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 54,'SalaryScale','سلم الرواتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 55,'AllowanceH','العلاوة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 56,'BonusesAndDeductionsKind','نوع الإضافات والإقتطاعات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 57,'Currency','العملة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 58,'LoanAndInstallment','قروض وأقساط',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 59 is the last hidden entry. Every statement from 60 to 73 writes Visible 1, so
        ' those fourteen entries are visible.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 59,'TaxLow','قانون الضريبة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 60 starts the final run of fourteen visible entries. An entry added at the end
        ' with Visible 0 would raise the hidden total to sixteen.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 60,'ProductsItems','أصناف العمولات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 61,'TenureStatus','حالة العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 62,'WorkingSetting','إعدادات الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 63,'DeviceManagement','إدارة الساعة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' A full run sends 74 commands: one delete and 73 inserts. The GeneralSetting subquery is
        ' therefore evaluated 74 times, once per command. If LicenseSystemType changed partway
        ' through a run, the later inserts would pick up the new value.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 64,'WorkPeriod ','مناوبة العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 65,'WorkingTable','جدول العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 66,'LeaveGroup ','فئة أذن المغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 67,'VacationGroup ','فئة الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 68,'SickLeaveGroup','فئة الإجازات المرضية',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 69,'VacationType ','أنواع الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' A change to LicenseSystemType between runs leaves the old type's rows in place. The next
        ' run deletes and rebuilds only the rows that match the new value, so both sets then
        ' coexist in the table.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 70,'Reports','التقارير',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 71,'HRReports','تقارير شؤون الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' The SerialNo values are integer literals typed into each statement, not counted by the
        ' loop of calls. The unbroken 1 to 73 sequence therefore holds only as long as each
        ' statement's number is kept correct by hand.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 72,'EmployeeSalaryDetaill ','تفاصيل رواتب الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' This is the last entry, SerialNo 73. An entry added after it takes 74. An entry placed
        ' in the middle means renumbering every following statement so the sequence stays unbroken
        ' and without duplicates.
        ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 73,'EmployeesListForPrintting2','قائمة الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
    End Sub

#End Region


End Class
