' After the base schema update, the upgrade applies the pending script files, calls CreateSchema
' and registers a long list of reports by name and title. It then runs a fixed series of raw SQL
' steps through ExecuteScalarCommand and ExecuteNonQueryCommand, placed between two copy-only
' backups so that one backup comes before these steps and one after. Each SQL step sits in its own
' Try with an empty Catch, so failures leave no trace and the next step still runs. Along the way
' it sets a uniqueCode in GeneralSetting, built from the date, the first network adapter's address
' and Simple3Des encryption. The last call is refreshAdvImages.
Imports System
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Win.Controls
Imports DevExpress.ExpressApp.Win.Editors
Imports System.Windows.Forms
Imports System.IO
Imports FundAccountingSys.Module

Partial Public Class Updater
    Inherits ModuleUpdater
    Private Isupdated As Boolean = False
    ''' <summary>
    ''' Hands the object space and the current database version straight to ModuleUpdater and sets
    ''' no state of its own.
    ''' </summary>
    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    ''' <summary>
    ''' Uses the first interface that GetAllNetworkInterfaces reports. If no interface is reported,
    ''' indexing the empty array throws.
    ''' </summary>
    Public Function getMacAddress() As Object
        Dim macAddr As System.Net.NetworkInformation.NetworkInterface() = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        ' PhysicalAddress.ToString gives the bytes as uppercase hex digits with no separators, so
        ' the six bytes 00-1A-2B-3C-4D-5E come out as 001A2B3C4D5E. An interface with no hardware
        ' address gives an empty string.
        Return macAddr(0).GetPhysicalAddress.ToString()
    End Function

    ''' <summary>
    ''' Each step below sits in its own Try with an empty Catch, so a failing step is silently
    ''' skipped and the remaining steps still run. Because every step runs again on each upgrade,
    ''' each one has to tolerate being repeated.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        ' The base update runs first, then UpdateSchema applies and deletes the pending script
        ' files, then CreateSchema runs. Everything after these calls sees the database as the
        ' scripts left it.
        MyBase.UpdateDatabaseAfterUpdateSchema()
        ' Unlike the SQL steps further down, this call and the calls around it are not wrapped in
        ' a Try here. An exception that escapes them ends this method before the later steps run.
        UpdateSchema()
        CreateSchema()
        ' Each call passes a report name and a display title. Several titles repeat under
        ' different names: EmployeeAccountReport, EmployeeStatementOfAccount and
        ' EmployeesStatementOfAccount all get the same title text, so the name is what tells them
        ' apart.
        CreateReport("BankSalaryReport", "كشف رواتب البنك")
        CreateReport("BankVoucherExcelWithBankBranchNumber", "BankVoucherExcelWithBankBranchNumber")
        CreateReport("BonusesAndDeductionsReport", "كشف الحسومات والإضافات خلال شهر")
        CreateReport("EffectsOnVacations", "التأثيرات على الإجازات")
        CreateReport("EmployeeAccountReport", "كشف حساب موظف")
        CreateReport("EmployeeAllowances", "علاوة الموظفين")
        CreateReport("EmployeeCard1", "بطاقة موظف 1")
        CreateReport("EmployeeCard2", "بطاقة موظف 2")
        CreateReport("EmployeeCard3", "بطاقة موظف 3")
        CreateReport("EmployeeRetirementFundReport", "كشف صندوق تقاعد موظف")
        CreateReport("EmployeeWorkingPlan", "خطة دوام الموظف")
        CreateReport("FamilyInformationReport", "بطاقة العائلة")
        CreateReport("HealthInsuranceToDirectorate", "كشف التأمين الصحي لمديرية الصحة")
        CreateReport("PeriodLoansPaymentDetailReport", "كشف دفعات السلف الدورية تفصيلي")
        CreateReport("PeriodLoansPaymentReport", "كشف دفعات السلف الدورية")
        CreateReport("RetirementFundReport", "كشف صندوق التقاعد")
        CreateReport("RetirementFundReportForBank", "كشف صندوق التقاعد للبنك")
        CreateReport("SalarySlipReportForDepartment", "قسيمة راتب الموظفين ,حسب الدائرة")
        CreateReport("SavingFundForEmployee", "كشف صندوق توفير موظف")
        CreateReport("SavingFundForEmployees", "كشف صندوق التوفير للموظفين")
        CreateReport("StopPeriodLoansReport", "كشف السلف الدورية المتوقفة")
        CreateReport("Tax", "الضريبة")
        CreateReport("TenureEmployeesReports", "كشف الموظفين المثبتين")
        CreateReport("TotalBonusesAndDeductions", "إجمالي الحسميات")
        CreateReport("TotalLoans", "إجمالي القروض")
        CreateReport("TotalSalaryDetails", "تفاصيل إجمالي الرواتب حسب المقاطع")
        CreateReport("VacationsTypeForEmployee", "رصيد اجازات الموظف حسب النوع")

        ' Only this report and StopSalaryForEmployeesReport are followed by UpdateReport with the
        ' same name and title. In both cases the CreateReport call comes first.
        CreateReport("TimeAttendanceForEmployee", "كشف دوام موظف")
        UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)


        CreateReport("StopSalaryForEmployeesReport", "كشف الموظفين المتوقف راتبهم")
        UpdateReport("StopSalaryForEmployeesReport", "كشف الموظفين المتوقف راتبهم", True)
        ' AbsenceDaysReport and AbsenceReport get identical titles, as do LossTimeReport and
        ' EmployeesLossTimeReport. Only the first argument distinguishes them.
        CreateReport("AbsenceDaysReport", "كشف أيام الغياب")
        CreateReport("AbsenceReport", "كشف أيام الغياب")
        CreateReport("BankVoucherExcel", "BankVoucherExcel")
        CreateReport("BonusesOrDeductionForm", "نموذج سلفة")
        CreateReport("CurrentLoansReport", "كشف السلف الدورية المستحقة")
        CreateReport("DeatilsOfEmployeeDeductions", "تفاصيل إقتطاعات الموظف حسب المقاطع")
        CreateReport("DeatilsOfPaidLoansReport", "كشف دفعات السلف الدورية تفصيلي")
        CreateReport("DetailsOfLoans", "كشف السلف الدورية")
        CreateReport("DetailsOfTotalSalary", "خلاصة رواتب الموظفين")
        CreateReport("EmployeeBankVoucherSupReport", "EmployeeBankVoucherSupReport")
        CreateReport("EmployeeBonusesAndDeductionsByType", "كشف الحسومات والإضافات حسب النوع")
        CreateReport("EmployeeCard", "بطاقة الموظف")
        CreateReport("EmployeeInformationsReport", "تقرير بيانات الموظفين")
        CreateReport("EmployeeLoanSupReport", "EmployeeLoanSupReport")
        CreateReport("EmployeeRetirementReport", "كشف صندوق تقاعد موظف")
        CreateReport("EmployeeStatementOfAccount", "كشف حساب موظف")
        CreateReport("EmployeeTimeAttendance", "كشف داوم الموظف")
        CreateReport("EmployeeVacationBalance", "رصيد إجازات الموظف")
        CreateReport("EmployeesBonusesAndDeductions", "كشف الحسومات والإضافات")
        CreateReport("EmployeesBonusesAndDeductionsInMonth", "كشف الحسومات والإضافات خلال شهر")
        CreateReport("EmployeesInformationReport", "تقرير بيانات الموظف")
        CreateReport("EmployeesLossTimeReport", "كشف نقص العمل")
        CreateReport("EmployeesProductivityReport", "كشف عمولات الموظفين")
        CreateReport("EmployeesSalaryDetail", "كشف تفصيلي لرواتب الموظفين")
        CreateReport("EmployeesSalaryDetailsReport", "كشف تفاصيل رواتب الموظفين")
        CreateReport("EmployeesStatementOfAccount", "كشف حساب موظف")
        CreateReport("EmployeesStatementOfAccount1", "2كشف حساب موظف")
        CreateReport("EndOfServiceFormForEmployee", "نموذج نهاية خدمة موظف")
        CreateReport("EndOfServiceReportForEmployees", "كشف نهاية الخدمة للموظفين")
        CreateReport("InsuranceReport", "كشف التأمين الصحي")
        CreateReport("InsuranceReportForDirectorateOfHealth", "كشف التأمين الصحي لمديرية الصحة")
        CreateReport("LastSalarySlipForEmployee", "آخر قسيمة راتب لموظف")
        CreateReport("LeaveForm", "نموذج مغادرة")
        CreateReport("LoanForm", "نموذج قرض")
        CreateReport("LoansDetialsReport", "كشف تفاصيل السلف الدورية")
        CreateReport("LossTimeReport", "كشف نقص العمل")
        CreateReport("MonthlyVariablesReport", "كشف المتغيرات الشهرية")
        CreateReport("NewEmployeesReport", "كشف للموظفين الجدد")
        CreateReport("OverTimeReport", "كشف الأعمال الإضافية")
        CreateReport("PaidLoansReport", "كشف دفعات السلف الدورية")
        CreateReport("RetirementBalanceReport", "كشف رصيد التقاعد")
        CreateReport("RetirementForBankReport", "كشف صندوق التقاعد للبنك")
        CreateReport("RetirementReport", "كشف صندوق التقاعد")
        CreateReport("SalaryForBankReport", "كشف رواتب البنك")
        CreateReport("SalarySlipReportForEmployee", "قسيمة راتب موظف")
        CreateReport("SalarySlipReportForSubDepartment", "قسيمة الراتب للموظفين حسب القسم")
        CreateReport("StopLoansReport", "كشف السلف الدورية المتوقفة")
        CreateReport("TimeAttendance", "كشف الدوام")
        CreateReport("TimeAttendanceForAllEmployees", "كشف دوام الموظفين")
        CreateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم")
        CreateReport("TimeAttendanceInWeek", "كشف الحضور الأسبوعي")
        CreateReport("TimeAttendanceSummary", "ملخص الحضور")
        CreateReport("TotalEmployeeBonusesAndDeductions", "إجمالي حسومات الموظفين")
        CreateReport("TotalEmployeesWorkInPeriod", "كشف إجمالي دوام العمال")
        CreateReport("TotalOfDeductions", "إجمالي الحسميات")
        CreateReport("TotalOfLoans", "إجمالي القروض")
        CreateReport("TotalSalaryReport", "كشف الرواتب الإجمالي")
        CreateReport("VacationForm", "نموذج إجازة")
        CreateReport("VacationsForAllEmployeeInPeriod", "إجازات الموظفين خلال فترة")
        CreateReport("VacationsForEmployee", "كشف إجازات موظف")
        CreateReport("VacationsForEmployee_WithBalance", "VacationsForEmployee_WithBalance")
        ' Both ALTER statements share one Try. If the EmployeeSalaryH change throws, the
        ' EmployeeSalaryd change is skipped for this run and is tried again only on the next
        ' upgrade. Altering a column to the type it already has succeeds, so repeating this is
        ' harmless.
        Try
            ExecuteScalarCommand("ALTER TABLE EmployeeSalaryH ALTER COLUMN Notes NVARCHAR(Max)", True)
            ExecuteScalarCommand("ALTER TABLE EmployeeSalaryd ALTER COLUMN Notes NVARCHAR(Max)", True)

        Catch ex As Exception

        End Try


        ' Builds the file name as BackupPath\Optimus_Update_day_month_year.bak, with no leading
        ' zeros. COPY_ONLY leaves the regular backup sequence undisturbed. NOINIT appends to an
        ' existing file of the same name instead of overwriting it.
        Try
            ' The database name Optimus is fixed in the statement text. Under SQL Server's default
            ' NULL concatenation, a NULL BackupPath makes @str NULL; the BACKUP then fails, and
            ' the empty Catch hides it.
            ExecuteNonQueryCommand(" declare @Path NVARCHAR(500)  select @Path = BackupPath from GeneralSetting  declare @str NVARCHAR(500)  set @str =  @Path +  N'\Optimus_Update_' + CONVERT(varchar, datepart(D,getdate())) + '_' + CONVERT(varchar,  datepart(M,getdate()) )  + '_' +  CONVERT(varchar,  datepart(year,getdate()) ) + N'.bak'  BACKUP DATABASE [Optimus] TO  DISK = @str WITH  COPY_ONLY, NOFORMAT, NOINIT,  NAME = N'Optimus-Full Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10 ", True)
        Catch ex As Exception

        End Try


        ' The whole code generation is one Try. If getMacAddress throws because no interface is
        ' reported, or the encryption throws, nothing is written to uniqueCode.
        Try

            If ExecuteScalarCommand("Select isnull(uniqueCode,'NULL') from generalsetting", True) = "" Then
                ' The plain text is the date as dd_MM_yy_, then the first adapter's physical
                ' address, then a fixed suffix. Only the encrypted form is stored.
                Dim Str As String = Format(DateTime.Now, "dd_MM_yy_") & getMacAddress() & "_ TS"
                Dim wp As String = "ENCRYPTION_KEY_PLACEHOLDER"
                Dim Key As String = wp
                ' Simple3Des is built from Key, and its EncryptData result is the only form of the
                ' code that reaches the database.
                Dim sd As Simple3Des = New Simple3Des(Key)
                ' The encrypted text is concatenated directly into the UPDATE between single
                ' quotes. A quote character in it would end the literal early and break the
                ' statement.
                Dim cipherText As String = sd.EncryptData(Str)
                ' Has no WHERE clause, so every GeneralSetting row receives the same code.
                ExecuteNonQueryCommand(" update generalsetting set uniqueCode = '" & cipherText.ToString & "'", True)
            End If
        Catch ex As Exception

        End Try

        ' Runs unconditionally, so any edits to these labels and to the year range are reset on
        ' every upgrade.
        Try
            ' The statement sets fixed literal values and has no WHERE clause, so every
            ' GeneralSetting row ends up with the same labels, with MaximumYear 2090 and with
            ' MinimumYear 2005.
            ExecuteScalarCommand(" update GeneralSetting             set ArabicForMonthlyBalance   = N'رصيد شهري'                 ,ArabicForRatioFromBasic      = N' نسبة من الأساسي '          ,ArabicForRatioFromTotal      = N' نسبة من الإجمالي '         ,ArabicForRatioFromNet        = N' نسبة من الصافي '          ,ArabicForAdditionValues      = N'إضافات'                    ,ArabicForDeductionValues     = N'حسومات'                    ,ArabicForDeductVacation      = N' (خصم بدل إجازة سنوية) '   ,ArabicForDeductSickVacation  = N' (خصم بدل إجازة مرضية) '   ,ArabicForOverTime            = N'عمل إضافي'                 ,ArabicForLossTime            = N'نقص العمل'                 ,ArabicForLeaves              = N'مغادرات'                   ,ArabicForPaid                = N' تسديد '                   ,ArabicFor_ForMonth           = N' عن شهر '                  ,ArabicForUpdateOn            = N' تعديل على '               ,ArabicForNewEmployeeOrStoped = N' موظف جديد أو كان متوقف '  ,MaximumYear = 2090  ,MinimumYear = 2005 ", True)
        Catch ex As Exception

        End Try

        Try
            ExecuteScalarCommand(" update GeneralSetting             set ArabicForMonthlyBalance   = N'رصيد شهري'                 ,ArabicForRatioFromBasic      = N' نسبة من الأساسي '          ,ArabicForRatioFromTotal      = N' نسبة من الإجمالي '         ,ArabicForRatioFromNet        = N' نسبة من الصافي '          ,ArabicForAdditionValues      = N'إضافات'                    ,ArabicForDeductionValues     = N'حسومات'                    ,ArabicForDeductVacation      = N' (خصم بدل إجازة سنوية) '   ,ArabicForDeductSickVacation  = N' (خصم بدل إجازة مرضية) '   ,ArabicForOverTime            = N'عمل إضافي'                 ,ArabicForLossTime            = N'نقص العمل'                 ,ArabicForLeaves              = N'مغادرات'                   ,ArabicForPaid                = N' تسديد '                   ,ArabicFor_ForMonth           = N' عن شهر '                  ,ArabicForUpdateOn            = N' تعديل على '               ,ArabicForNewEmployeeOrStoped = N' موظف جديد أو كان متوقف '  ,MaximumYear = 2090  ,MinimumYear = 2005 ", True)
        Catch ex As Exception

        End Try

        ' Like the other ALTER COLUMN steps, this reapplies the same type on every upgrade once
        ' the first change has succeeded.
        Try

            ' Changing HoursNumber to Float lets it hold fractional hours, such as 1.5 for an hour
            ' and a half.
            ExecuteScalarCommand("ALTER TABLE Leave ALTER COLUMN HoursNumber Float", True)
        Catch ex As Exception

        End Try

        ' Recomputes every vacation row on each run. The day count is inclusive: the same start
        ' and end date counts as 1 day, and 5 days at a rate of 100 give 5. If no matching
        ' VacationType exists, the subquery yields NULL and so does DaysNumber.
        Try
            ExecuteScalarCommand(" update vacation set  DaysNumber = (DateDiff(dd, StartDate, EndDate) + 1) * ((select DiscountRateOfAnnualLeave from VacationType where oid=vacationtype)/ 100),  DaysNumberForNonAnnual = (DateDiff( dd,StartDate, EndDate) + 1) ", True)
        Catch ex As Exception

        End Try

        Try
            ' NumberOfLeaves becomes float in the same way, so it too can store fractional counts.
            ExecuteScalarCommand("ALTER TABLE LeaveGroup  ALTER COLUMN NumberOfLeaves float ", True)
        Catch ex As Exception

        End Try

        ' Seeds one row with SerialNo 1, and only when the table is empty, so repeated upgrades
        ' add no duplicates.
        Try
            If ExecuteScalarCommand("Select count(*) from EditEmployeeTimesWork", True) = 0 Then
                ' NEWID makes SQL Server generate the oid, so the client supplies only SerialNo.
                ExecuteNonQueryCommand(" insert into EditEmployeeTimesWork(oid,SerialNo) values(NEWID(),1) ", True)
            End If
        Catch ex As Exception

        End Try

        ' Applies only to devices with ConnectionType 0 and overwrites their position settings on
        ' every run.
        Try
            ' The vbTab only separates WHERE from its condition, acting as whitespace in the SQL
            ' text. Every position value is a literal, so a device's custom positions are replaced
            ' whenever its ConnectionType is 0.
            ExecuteNonQueryCommand(" Update DeviceManagement  set EmployeeCardNoLength = 9,  ActionPosition = 10,  DayPosition = 20,  DeviceNoPosition = 32,  HoursPosition = 23,  MinutesPosition = 26,  MonthPosition = 17,  SecondsPosition = 29,  YearPosition = 12  where" & vbTab & "ConnectionType = 0 ", True)
        Catch ex As Exception

        End Try


        Try
            ' CREATE INDEX fails when an index with that name already exists on the table. After
            ' the first successful run, every later upgrade throws here, and the empty Catch
            ' absorbs it.
            ExecuteScalarCommand("CREATE INDEX IND_DateOfIn_TimesEmpTable ON dbo.TimesEmployeeTable(DateOfIn)", True)
        Catch ex As Exception

        End Try

        Try

            Dim LicenseType As Integer = CInt(ExecuteScalarCommand(" Select type from LicenseSystemType where oid = ( select LicenseSystemType from GeneralSetting )", True))
            Dim LicenseStatus As Boolean = CBool(ExecuteScalarCommand(" Select type from LicenseSystemType where oid = ( select LicenseSystemType from GeneralSetting )", True))
        Catch ex As Exception

        End Try

        ' Fills only null names, so Arabic names that were already set are kept.
        Try
            ' The correlated subquery pairs each HRReports row with the ReportData row that has
            ' the same Oid. A row with no such match receives NULL again, so it stays eligible and
            ' is retried on every upgrade.
            ExecuteNonQueryCommand(" update HRReports  set ArabicReportName = (select Name from ReportData where ReportData.OID = HrReports.Oid)   where ArabicReportName is null ", True)
        Catch ex As Exception

        End Try

        ' Backs up again after the changes above. On the same day it targets the same file, so a
        ' second backup set is appended.
        Try
            ' This second backup is taken only after all the preceding SQL steps have been
            ' attempted. Together with the first backup, it brackets the changes made in this
            ' method.
            ExecuteNonQueryCommand(" declare @Path NVARCHAR(500)  select @Path = BackupPath from GeneralSetting  declare @str NVARCHAR(500)  set @str =  @Path +  N'\Optimus_Update_' + CONVERT(varchar, datepart(D,getdate())) + '_' + CONVERT(varchar,  datepart(M,getdate()) )  + '_' +  CONVERT(varchar,  datepart(year,getdate()) ) + N'.bak'  BACKUP DATABASE [Optimus] TO  DISK = @str WITH  COPY_ONLY, NOFORMAT, NOINIT,  NAME = N'Optimus-Full Database Backup', SKIP, NOREWIND, NOUNLOAD,  STATS = 10 ", True)
        Catch ex As Exception

        End Try

        If FundAccountingSys.Module.Updater.HrUpdater Then

        End If

        ' refreshAdvImages is called outside any Try here. An exception it raises propagates to
        ' whatever invoked UpdateDatabaseAfterUpdateSchema.
        refreshAdvImages()
    End Sub
End Class
