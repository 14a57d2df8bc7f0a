' Rebuilds database content while the inherited ModuleUpdater runs an update: a per-license
' navigation table, four one-time SQL scripts, and three groups of reports. updateTaNavigation
' works purely in SQL. It replaces the LicenseProgramDescription rows of the license type
' currently stored in GeneralSetting with a fixed list of 73 entries. UpdateIxnelixSchema runs
' script files from a relative scripts\Schema folder and deletes each one after running it, so
' whether a file still exists decides whether it runs again. The report methods pass a name, an
' Arabic title and a Boolean to UpdateReport, each call in its own Try so that a failure in one
' does not stop the rest.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.DC

Partial Public Class Updater
    Inherits DevExpress.ExpressApp.Updating.ModuleUpdater

    ''' <summary>
    ''' Makes LicenseProgramDescription hold exactly this list for the current license type, one row
    ''' per navigation entry, using a delete followed by 73 inserts. Each statement is a separate
    ''' command, and nothing here wraps them in a transaction. The license type is never held in a
    ''' variable. Every statement re-reads it from GeneralSetting through the same subquery, so the
    ''' delete and all the inserts target the same type only if GeneralSetting does not change while
    ''' the method runs.
    ''' </summary>
    Private Sub updateTaNavigation()

        ' Runs first so that calling the method again replaces the list instead of adding a second
        ' copy. It removes only rows whose LicenseProgramType equals the current GeneralSetting
        ' value, and rows stored under other license types stay untouched. If GeneralSetting has
        ' no row, the subquery yields NULL, and "= NULL" matches nothing, so no rows are deleted.
        Me.ExecuteNonQueryCommand(" delete from LicenseProgramDescription  where LicenseProgramType = ( select LicenseSystemType from GeneralSetting ) ", True)
        ' Every insert has the same shape. Oid comes from NEWID(), so each run gives every row a
        ' new Oid and no row keeps its Oid across runs. SerialNo is a literal number,
        ' NavigationName and ArabicName are literal strings stored exactly as written, Visible is
        ' the literal 1 or 0, and LicenseProgramType comes from GeneralSetting.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 1,'Definitions','التعريفات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' Visible is 0 here, so the row is still written but with the flag cleared. Across the
        ' whole list, 40 rows carry 1 and 33 carry 0.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 2,'EmployeesInformationList','معلومات الموظفين',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 3,'EmployeesDetailsList','تفاصيل الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 4,'EmployeeBasicInformationNavigation','بطاقة الموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 5,'UserRole ','صلاحيات الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 6,'EmployeeArchive ','أرشيف الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 7,'EmployeeVacationBalance','رصيد الإجازات السنوية للموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 8,'EmployeeSickLeaveBalance','رصيد الإجازات المرضية للموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 9,'EmployeesAllowances','علاوات الموظف ',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 10,'EmployeeRetirementFund','صندوق تقاعد الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 11,'EmployeeSavingFund ','صندوق توفير الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 12,'Cities','المدن',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 13,'DepartmentsAndSubDepartment ','الدوائر والأقسام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 14,'JobTitle ','المسمى الوظيفي',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 15,'Procedures','الإجراءات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 16 through 25 are a consecutive run of rows that all have Visible 0.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 16,'SalaryFolder','الرواتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 17,'Salary','إحتساب الراتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 18,'SalaryTransfer','تحويل الراتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 19,'EndOfServiceGratuity','مكافئة نهاية الخدمة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 20,'EmployeesProductivity','عمولات الموظفين',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 21,'EmployeeSalaryBonusesAndDeductionsView_Copy ','اضافات واقتطاعات الراتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 22,'EmployeeSalaryBonusesAndDeductionsView','إضافات وإقتطاعات الموظف',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 23,'EmployeeLoans','طلب قرض أو قسط',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 24,'EmployeeLoansForSupervisor','معالجة القروض والأقساط',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 25,'StopOrPaidEmployeeLoansForSupervisor','القروض المتوقفة أو المدفوعة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 26 through 34 all have Visible 1.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 26,'Vacations','الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 27,'AllVacations ','طلب إجازة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 28,'VacationForSupervisor','إدارة طلبات الإجازة من قبل المسؤول',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 29,'VacationForHr','إدارة طلبات الإجازة من قبل شؤون الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 30,'CalculateVacations','إحتساب الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 31,'Leave','المغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 32,'AllLeaves','طلب مغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 33,'LeavesForSupervisor','إدارة طلبات المغادرة من قبل المسرؤول',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 34,'LeaveForHR','إدارة طلبات المغادرة من قبل شوؤن الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 35,'AdministrativeForm','نماذج إدارية',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 36,'Models','نماذج',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 37,'JobApplicationsFormsList','نموذج طلب وظيفة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo climbs by one per statement from 1 to 73 with no gaps. A new entry placed
        ' between existing ones needs a number chosen against the rows that follow it.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 38,'AnotherProcedures','إجراءات أخرى',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 39,'YearlyAllowance','العلاوة السنوية',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 40,'AddBonusesForAllEmployee_View','إضافة زيادات للموظفين',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 41,'HolidayForAll','عطلة للموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 41 through 50 all have Visible 1.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 42,'TimeAttendance','مراقب الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 43,'TimesEmployeeTable','كشف الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 44,'ClockData','بيانات الساعة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 45,'CreateEmployeesPlan','خطة دوام الموظف',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 46,'ManageAbsenceDays','إدارة أيام الغياب',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 47,'ManageEmployeeOvertimes','إدارة العمل الإضافي',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 48,'ManageEmployeeLossTimes','إدارة نقص الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 49,'PayrollSetting','الإعدادات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 50,'GeneralSetting','الإعداد العام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 51 through 60 form the second run of rows that all have Visible 0.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 51,'GeneralSettingForLinkWithFund','إعدادات الربط مع النظام المالي المركزي',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 52,'GeneralSettingForAdmin','الإعدادات الأساسية (لمسؤول النظام)',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 53,'LicenseProgramType','نوع ترخيص النظام',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 54,'SalaryScale','سلم الرواتب',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 55,'AllowanceH','العلاوة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 56,'BonusesAndDeductionsKind','نوع الإضافات والإقتطاعات',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 57,'Currency','العملة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 58,'LoanAndInstallment','قروض وأقساط',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 59,'TaxLow','قانون الضريبة',0,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 60,'ProductsItems','أصناف العمولات',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' SerialNo 61 through 71 all have Visible 1.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 61,'TenureStatus','حالة العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 62,'WorkingSetting','إعدادات الدوام',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 63,'DeviceManagement','إدارة الساعة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 64,'WorkPeriod ','مناوبة العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 65,'WorkingTable','جدول العمل',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 66,'LeaveGroup ','فئة أذن المغادرة',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 67,'VacationGroup ','فئة الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 68,'SickLeaveGroup','فئة الإجازات المرضية',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 69,'VacationType ','أنواع الإجازات',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 70,'Reports','التقارير',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 71,'HRReports','تقارير شؤون الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 72,'EmployeeSalaryDetaill ','تفاصيل رواتب الموظفين',0,( select LicenseSystemType from GeneralSetting )) ", True)
        ' This is the final row, with SerialNo 73 and Visible 1. SerialNo 72, just above it, has
        ' Visible 0 even though the entries before it are visible.
        Me.ExecuteNonQueryCommand("insert into LicenseProgramDescription(Oid,SerialNo,NavigationName,ArabicName,Visible,LicenseProgramType) values (NEWID(), 73,'EmployeesListForPrintting2','قائمة الموظفين',1,( select LicenseSystemType from GeneralSetting )) ", True)

    End Sub


    ''' <summary>
    ''' Applies four SQL script files, one at a time, in a fixed order. Each file is read, executed
    ''' and then deleted, and all four steps follow that same pattern. Deleting the file is what
    ''' keeps a script from being applied again. On a later run ReadAllText throws because the file
    ''' is missing, the empty Catch swallows that exception, and the step is skipped.
    ''' </summary>
    Private Sub UpdateIxnelixSchema()
        ' This single variable is reused by all four blocks. Each block assigns it before use, so
        ' no value carries over from one block to the next.
        Dim filecontent As String
        Try
            ' The path is relative, so .NET resolves it against the process's current directory
            ' and not the application folder. If that directory differs, the file is not found and
            ' the empty Catch skips this script without any sign.
            filecontent = My.Computer.FileSystem.ReadAllText("scripts\Schema\ApprovedBankVoucher.sql")
            ' The whole file text goes to the database as one command.
            Me.ExecuteNonQueryCommand(filecontent, True)
            ' The delete comes after the execute. If reading or executing throws, control jumps to
            ' the Catch before this line, and the file stays in place for the next run.
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ApprovedBankVoucher.sql")
        Catch ex As Exception

        End Try
        ' Each script has its own Try, so a missing file or an error in an earlier script does not
        ' prevent this one from being attempted. The order ApprovedBankVoucher,
        ' CancelBankVoucherSP, CreateNewVoucher, UpdateVoucherDetail is fixed by the sequence of
        ' these blocks.
        Try
            filecontent = My.Computer.FileSystem.ReadAllText("scripts\Schema\CancelBankVoucherSP.sql")
            Me.ExecuteNonQueryCommand(filecontent, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CancelBankVoucherSP.sql")
        Catch ex As Exception

        End Try
        ' This block follows the same read, execute and delete sequence for the third script. It
        ' runs whether or not the first two succeeded.
        Try
            filecontent = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateNewVoucher.sql")
            Me.ExecuteNonQueryCommand(filecontent, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateNewVoucher.sql")
        Catch ex As Exception

        End Try
        ' This is the last script in the sequence. Its file is likewise removed only after the
        ' command returns without throwing.
        Try
            filecontent = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateVoucherDetail.sql")
            Me.ExecuteNonQueryCommand(filecontent, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateVoucherDetail.sql")
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sends 13 reports to UpdateReport, each with its name, its Arabic title and True as the third
    ''' argument. Every call sits in its own Try with an empty Catch, so a failing report is skipped
    ''' silently and the following reports are still attempted. Nothing records which reports
    ''' succeeded.
    ''' </summary>
    Private Sub UpdateTAReports()
        Try
            ' The first argument is the report name, the second its Arabic display text, and the
            ' third is the same True used by every call in this method.
            UpdateReport("AbsenceDaysReport", "كشف أيام الغياب", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("EmployeesInformationReport", "تقرير بيانات الموظف", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("EmployeesLossTimeReport", "كشف نقص العمل", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("EmployeeVacationBalance", "رصيد إجازات الموظف", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("NewEmployeesReport", "كشف للموظفين الجدد", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("OverTimeReport", "كشف الأعمال الإضافية", True)
        Catch ex As Exception

        End Try
        Try
            ' This call and the one below reappear in UpdateLightReports with identical arguments.
            UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("TotalEmployeesWorkInPeriod", "كشف إجمالي دوام العمال", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("VacationForm", "نموذج إجازة", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("VacationsForAllEmployeeInPeriod", "إجازات الموظفين خلال فترة", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("VacationsForEmployee", "كشف إجازات موظف", True)
        Catch ex As Exception

        End Try
        Try
            ' This is the last report in the list. A new report added after it needs its own Try
            ' block to keep the rule that one failure does not stop the others.
            UpdateReport("EffectsOnVacations", "تاثيرات على الاجازات", True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Covers only two reports: TimeAttendanceForEmployee and TimeAttendanceForSubDep. Both also
    ''' appear in UpdateTAReports with the same titles and True flag, so a run that calls both
    ''' methods passes each of them to UpdateReport twice.
    ''' </summary>
    Private Sub UpdateLightReports()
        Try
            ' Wrapped like the calls in UpdateTAReports, so an exception here does not stop the
            ' second report.
            UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)
        Catch ex As Exception

        End Try
        Try
            UpdateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم", True)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Sends three salary-slip reports to UpdateReport, each in its own Try with an empty Catch.
    ''' This is the only method here that does not pass the same third argument to every call: the
    ''' first report gets True and the other two get False.
    ''' </summary>
    Private Sub UpdateSlipReports()
        Try
            UpdateReport("SalarySlipReportForEmployee", "قسيمة راتب موظف", True)

        Catch ex As Exception

        End Try

        Try
            ' Unlike the calls in the other report methods, this one passes False as the third
            ' argument.
            UpdateReport("SalarySlipReportForSubDepartment", "قسمة الراتب حسب القسم", False)

        Catch ex As Exception

        End Try

        Try
            ' Passes False like the report above. It is still attempted even if either earlier
            ' call threw.
            UpdateReport("LastSalarySlipForEmployee", "آخر قسيمة راتب لموظف", False)

        Catch ex As Exception

        End Try

    End Sub


End Class
