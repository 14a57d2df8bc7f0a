' Registers report entries and sets type permissions on a security role for the HR and
' time-attendance features while the database is updated. Three report methods pass a fixed report
' key, an Arabic display title and a Boolean flag to UpdateReport. Each call sits in its own Try
' block, so an exception from one report does not stop the calls after it. Two role methods find
' the role named "HR Role" in the shared ObjectSpace. For each target business type they either
' create a type permission and attach it to that role, or, for some types, reset the flags on the
' permission already there.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy


Partial Public Class Updater
    Inherits ModuleUpdater

    ''' <summary>
    ''' Registers the time-attendance and vacation reports. Every key here is also passed by
    ''' UpdateHrReports, so running both methods sends the same keys to UpdateReport a second time.
    ''' </summary>
    Private Sub UpdateTimeReports()

        ' The empty Catch discards the exception, so a report that fails is skipped with nothing
        ' recorded and the next block still runs.
        Try

            UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)

        Catch ex As Exception

        End Try

        Try

            UpdateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم", True)

        Catch ex As Exception

        End Try


        Try

            UpdateReport("EmployeeVacationBalance", "رصيد إجازات الموظف", True)

        Catch ex As Exception

        End Try

        Try

            UpdateReport("VacationsForEmployee", "كشف إجازات موظف", True)


        Catch ex As Exception

        End Try

        Try
            ' The title passed with EffectsOnVacations here is spelled differently from the one
            ' UpdateHrReports passes for the same key.
            UpdateReport("EffectsOnVacations", "التأثيرات على الإجازات", True)

        Catch ex As Exception

        End Try

        Try
            UpdateReport("EmployeesLossTimeReport", "كشف نقص العمل", True)

        Catch ex As Exception

        End Try

        Try
            UpdateReport("OverTimeReport", "كشف الأعمال الإضافية", True)

        Catch ex As Exception

        End Try

        Try
            UpdateReport("VacationsForAllEmployeeInPeriod", "إجازات الموظفين خلال فترة", True)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Smaller set: the two attendance sheets plus TotalEmployeesWorkInPeriod, which
    ''' UpdateTimeReports does not include, and none of the vacation reports.
    ''' </summary>
    Private Sub UpdateTimeReportsLight()


        Try

            UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)

        Catch ex As Exception

        End Try

        Try

            UpdateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم", True)

        Catch ex As Exception

        End Try


        Try

            ' The title passed for TotalEmployeesWorkInPeriod here differs in its last word from
            ' the one UpdateHrReports passes for the same key.
            UpdateReport("TotalEmployeesWorkInPeriod", "كشف إجمالي دوام العمل", True)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Registers the payroll, loan, end-of-service, vacation and attendance reports. Its keys
    ''' include every key from UpdateTimeReports and UpdateTimeReportsLight, so calling it alone
    ''' reaches all of them.
    ''' </summary>
    Private Sub UpdateHrReports()

        Try

            ' Unlike the other calls, the key itself is passed as the display title, not an Arabic
            ' text.
            UpdateReport("IncomeTaxHeader", "IncomeTaxHeader", True)
        Catch ex As Exception

        End Try
        Try

            UpdateReport("AbsenceDaysReport", "كشف أيام الغياب", True)
        Catch ex As Exception

        End Try
        Try

            UpdateReport("BonusesOrDeductionForm", "نموذج سلفة", True)
        Catch ex As Exception

        End Try
        Try

            UpdateReport("EmployeesBonusesAndDeductionsInMonth", "كشف الحسومات والإضافات خلال شهر", True)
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

            UpdateReport("EmployeesProductivityReport", "كشف عمولات الموظفين", True)
        Catch ex As Exception

        End Try
        Try

            UpdateReport("EmployeesSalaryDetail", "كشف تفصيلي لرواتب الموظفين", True)
        Catch ex As Exception

        End Try

        Try

            UpdateReport("EmployeeVacationBalance", "رصيد إجازات الموظف", True)
        Catch ex As Exception

        End Try

        Try

            UpdateReport("EmployeeEndServiceForm", "نموذج نهاية الخدمة", True)

        Catch ex As Exception

        End Try

        Try

            UpdateReport("EndOfServiceReportForEmployees", "كشف نهاية الخدمة للموظفين", True)

        Catch ex As Exception

        End Try

        Try

            ' Passes False as the third argument. The only other call in this file that does so is
            ' SalarySlipReportForSubDepartment below.
            UpdateReport("LastSalarySlipForEmployee", "آخر قسيمة راتب لموظف", False)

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

            UpdateReport("SalarySlipReportForEmployee", "قسيمة راتب موظف", True)
        Catch ex As Exception

        End Try

        Try

            UpdateReport("SalarySlipReportForSubDepartment", "قسمة الراتب حسب القسم", False)
        Catch ex As Exception

        End Try

        Try
            UpdateReport("TimeAttendanceForEmployee", "كشف دوام موظف", True)

        Catch ex As Exception

        End Try

        Try
            UpdateReport("TimeAttendanceForSubDep", "كشف دوام موظفين حسب القسم", True)

        Catch ex As Exception

        End Try
        Try

            UpdateReport("TotalEmployeeBonusesAndDeductions", "إجمالي حسومات الموظفين", True)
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
            UpdateReport("EffectsOnVacations", "تاثيرات على الاجازات", True)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Grants the HR role read-only access to HRReports, full access to the loan header, loan
    ''' detail and loan type objects, and read/write access to ExportClockData.
    ''' </summary>
    Private Sub updateHrRole()
        Dim newRole As ExtendedSecurityRole

        ' If no role with this exact name exists, newRole is Nothing and each later
        ' TypePermissions.Add call throws a NullReferenceException, so the role must be created
        ' before this method runs.
        newRole = ObjectSpace.FindObject(Of ExtendedSecurityRole)(New BinaryOperator("Name", "HR Role"))


        ' The criteria match both TargetType and Owner, so a permission for the same type under a
        ' different role is ignored. Finding the existing one stops a rerun of the updater from
        ' adding a second permission for the type.
        Dim HRReportsPermssion As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.HRReports)) And New BinaryOperator("Owner", newRole))
        If IsNothing(HRReportsPermssion) Then
            ' A new permission is created in the same ObjectSpace and linked to the role only
            ' through TypePermissions.Add, which is what gives it its Owner.
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.HRReports)
            pr.AllowRead = True
            pr.AllowCreate = False
            pr.AllowWrite = False
            pr.AllowDelete = False
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        Else
            ' On an existing permission every flag is rewritten, so a rerun puts back read and
            ' navigate only, even if the flags were changed in between.
            HRReportsPermssion.AllowRead = True
            HRReportsPermssion.AllowCreate = False
            HRReportsPermssion.AllowWrite = False
            HRReportsPermssion.AllowDelete = False
            HRReportsPermssion.AllowNavigate = True
        End If


        ' Loan headers get all five flags set, both when a permission is created and when an
        ' existing one is reset.
        Dim EmployeeLoanHPermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.EmployeeLoanH)) And New BinaryOperator("Owner", newRole))
        If IsNothing(EmployeeLoanHPermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.EmployeeLoanH)
            pr.AllowRead = True
            pr.AllowCreate = True
            pr.AllowWrite = True
            pr.AllowDelete = True
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        Else
            EmployeeLoanHPermission.AllowRead = True
            EmployeeLoanHPermission.AllowCreate = True
            EmployeeLoanHPermission.AllowWrite = True
            EmployeeLoanHPermission.AllowDelete = True
            EmployeeLoanHPermission.AllowNavigate = True

        End If
        ' Loan detail rows receive the same full access as their headers, so both parts of a loan
        ' stay editable together.
        Dim EmployeeLoanDPermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.EmployeeLoanD)) And New BinaryOperator("Owner", newRole))
        If IsNothing(EmployeeLoanDPermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.EmployeeLoanD)
            pr.AllowRead = True
            pr.AllowCreate = True
            pr.AllowWrite = True
            pr.AllowDelete = True
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        Else
            EmployeeLoanDPermission.AllowRead = True
            EmployeeLoanDPermission.AllowCreate = True
            EmployeeLoanDPermission.AllowWrite = True
            EmployeeLoanDPermission.AllowDelete = True
            EmployeeLoanDPermission.AllowNavigate = True

        End If

        ' Loan types also receive full access, letting the role keep the lookup values the loans
        ' refer to.
        Dim LoanTypePermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.LoanType)) And New BinaryOperator("Owner", newRole))
        If IsNothing(LoanTypePermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.LoanType)
            pr.AllowRead = True
            pr.AllowCreate = True
            pr.AllowWrite = True
            pr.AllowDelete = True
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        Else
            LoanTypePermission.AllowRead = True
            LoanTypePermission.AllowCreate = True
            LoanTypePermission.AllowWrite = True
            LoanTypePermission.AllowDelete = True
            LoanTypePermission.AllowNavigate = True

        End If


        ' ExportClockData gets read, write and navigate but not create or delete. This block has
        ' no Else, so an existing permission keeps whatever flags it already has.
        Dim ExportClockDataPermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.ExportClockData)) And New BinaryOperator("Owner", newRole))
        If IsNothing(ExportClockDataPermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.ExportClockData)
            pr.AllowRead = True
            pr.AllowCreate = False
            pr.AllowWrite = True
            pr.AllowDelete = False
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        End If

    End Sub
    ''' <summary>
    ''' Looks up the same "HR Role" name as updateHrRole, so its permissions go to that same role.
    ''' When both methods run, the second one finds the HRReports and ExportClockData permissions
    ''' the first one created.
    ''' </summary>
    Private Sub updateTARole()
        Dim newRole As ExtendedSecurityRole

        newRole = ObjectSpace.FindObject(Of ExtendedSecurityRole)(New BinaryOperator("Name", "HR Role"))


        ' Same find-or-reset logic as in updateHrRole: an existing HRReports permission is put
        ' back to read and navigate only.
        Dim HRReportsPermssion As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.HRReports)) And New BinaryOperator("Owner", newRole))
        If IsNothing(HRReportsPermssion) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.HRReports)
            pr.AllowRead = True
            pr.AllowCreate = False
            pr.AllowWrite = False
            pr.AllowDelete = False
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        Else
            HRReportsPermssion.AllowRead = True
            HRReportsPermssion.AllowCreate = False
            HRReportsPermssion.AllowWrite = False
            HRReportsPermssion.AllowDelete = False
            HRReportsPermssion.AllowNavigate = True
        End If


        ' Created only when missing, with read, write and navigate. An existing permission is left
        ' as it is.
        Dim ExportClockDataPermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.ExportClockData)) And New BinaryOperator("Owner", newRole))
        If IsNothing(ExportClockDataPermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.ExportClockData)
            pr.AllowRead = True
            pr.AllowCreate = False
            pr.AllowWrite = True
            pr.AllowDelete = False
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        End If
        ' ExportTimeAttendanceData is set only in this method. It gets the same flags as
        ' ExportClockData and, like it, is created only when no permission for it exists under
        ' this role.
        Dim ExportTimeAttendanceDataPermission As SecuritySystemTypePermissionObject = ObjectSpace.FindObject(Of SecuritySystemTypePermissionObject)(New BinaryOperator("TargetType", GetType(HR.ExportTimeAttendanceData)) And New BinaryOperator("Owner", newRole))
        If IsNothing(ExportTimeAttendanceDataPermission) Then
            Dim pr As SecuritySystemTypePermissionObject = ObjectSpace.CreateObject(Of SecuritySystemTypePermissionObject)()
            pr.TargetType = GetType(HR.ExportTimeAttendanceData)
            pr.AllowRead = True
            pr.AllowCreate = False
            pr.AllowWrite = True
            pr.AllowDelete = False
            pr.AllowNavigate = True
            newRole.TypePermissions.Add(pr)

        End If

    End Sub
End Class
