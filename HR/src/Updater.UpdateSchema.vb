' Applies a fixed, ordered list of one-shot SQL scripts from the scripts\Schema folder to the
' database as part of the module update. For each script, UpdateSchema reads the file's text,
' passes it to the inherited ExecuteNonQueryCommand and then deletes the file. A script that gets
' through both steps is therefore not found, and not run, on a later call. Every step sits in its
' own Try block with an empty Catch, so a missing file, a failing command or a failed delete only
' skips the rest of that block, and the method goes on to the next script. The only state shared
' between blocks is the sql variable and which files are on disk.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Security
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo

Partial Public Class Updater
    Inherits DevExpress.ExpressApp.Updating.ModuleUpdater
    ''' <summary>
    ''' Runs the scripts strictly top to bottom, so a script that needs an object created by another
    ''' must come after it here. The only record of which scripts have run is whether their file
    ''' still exists. Example: if AddHoliday.sql is present and its command completes, the file is
    ''' deleted. On the next call the read throws, the Catch swallows it, and control goes straight
    ''' to the next block.
    ''' </summary>
    Private Sub UpdateSchema()

        ' Holds the text of the current script. Each block assigns it before use. When a read
        ' fails, control jumps to the Catch, so text left over from an earlier block is never
        ' executed by a later one.
        Dim sql As String


        ' Giving each script its own Try isolates failures. With one Try around the whole method,
        ' the first absent file would stop every script after it from running.
        Try
            ' The path is relative, so it resolves against the process's current directory, not
            ' the assembly's location. If the working directory is different, every read fails
            ' and, because of the empty Catch, nothing is applied and nothing is reported.
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddHoliday.sql")
            ' Every call passes True as the second argument. The file is deleted only when this
            ' call returns without throwing.
            ExecuteNonQueryCommand(sql, True)
            ' Deletion comes after execution, never before: if the command throws, the file stays
            ' and the script is tried again on the next run. If instead the delete itself fails,
            ' the script has already run and will run again next time. Scripts in this folder
            ' therefore have to tolerate being applied twice.
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddHoliday.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateNewVoucher.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateNewVoucher.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\RejectVacation.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\RejectVacation.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\StopFundForAllEmployee.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\StopFundForAllEmployee.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddFundsForAllEmployee.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddFundsForAllEmployee.sql")
        Catch ex As Exception

        End Try

        ' Each block names its file twice, once to read it and once to delete it. When renaming a
        ' script, change both strings together, or the renamed file will run on every update while
        ' its delete keeps failing silently.
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateEmployeeQualifications.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateEmployeeQualifications.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\testSP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\testSP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\ReverseChangesOnTimeAttendanceSP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ReverseChangesOnTimeAttendanceSP.sql")
        Catch ex As Exception

        End Try

        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AcceptVacation.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AcceptVacation.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddBounsesForEmps.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddBounsesForEmps.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AllowOrNotOfCreateNewObject.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AllowOrNotOfCreateNewObject.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\ApprovedCalculateSalary.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ApprovedCalculateSalary.sql")
        Catch ex As Exception

        End Try
        ' A file that fails to be read, run or deleted leaves no trace except that the file stays
        ' in place. Nothing is logged, so the files remaining in scripts\Schema show which scripts
        ' have not yet been fully applied.
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\BackUpDatabaseSP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\BackUpDatabaseSP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CalculateSalary.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CalculateSalary.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CalculateVacationsBalanceTrigger.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CalculateVacationsBalanceTrigger.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CancelCalculatedSalarySP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CancelCalculatedSalarySP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CancelCalculateVacations.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CancelCalculateVacations.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CheckOfVacations.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CheckOfVacations.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateAdvImage.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateAdvImage.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateAutoVacation.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateAutoVacation.sql")
        Catch ex As Exception

        End Try

        ' To add a new script, add a block like this one, or add its name to the array in the loop
        ' below. Place it at the point in the sequence where its prerequisites have already run.
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeeCalendar.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeeCalendar.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeePlanSP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeePlanSP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeeTimesTableCard.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeeTimesTableCard.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateVariablesReport.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateVariablesReport.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateVoucherDetail.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateVoucherDetail.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\EmployeeWorkingTimes.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\EmployeeWorkingTimes.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\HrNotification.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\HrNotification.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\InitialCreateTempPlan.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\InitialCreateTempPlan.sql")
        Catch ex As Exception

        End Try
        ' The text is passed to the command exactly as read, with no splitting or preprocessing in
        ' this method. The whole file goes to ExecuteNonQueryCommand as a single command text.
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\Insert_tblCurrencyRateArchive.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\Insert_tblCurrencyRateArchive.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\InsertNewLicenseType.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\InsertNewLicenseType.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\PromotSelectedEmployees.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\PromotSelectedEmployees.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\RefreshCalender.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\RefreshCalender.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\SelectAllEmp.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\SelectAllEmp.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\StopRepeaterLogs.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\StopRepeaterLogs.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\tempPlanSP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\tempPlanSP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\TotalSalarySP.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\TotalSalarySP.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\TriggerNewEmployee.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\TriggerNewEmployee.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\UnSelectAllEmp.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UnSelectAllEmp.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateEmployeeCard.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateEmployeeCard.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateGeneralSetting.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateGeneralSetting.sql")
        Catch ex As Exception

        End Try
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateVoucherDetail.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateVoucherDetail.sql")
        Catch ex As Exception

        End Try
        ' This is the last fixed block. The array-driven loop that follows starts only after every
        ' block above has been attempted.
        Try
            sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddBounsesForEmpsAtView.sql")
            ExecuteNonQueryCommand(sql, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddBounsesForEmpsAtView.sql")
        Catch ex As Exception

        End Try
        ' The objects the jobs call that no block above installs, the same way.
        For Each name As String In New String() {"ApprovedBankVoucher", "CancelBankVoucherSP", "CreateAutoSalaryObligation", "SalarySlipSP", "SP_SchoolsReport", "SalaryItemsView"}
            ' Each name gets its own Try, so one missing or failing script does not stop the
            ' remaining names. Names run in array order.
            Try
                ' The file name is built by concatenation: the name "SalarySlipSP" gives
                ' "scripts\Schema\SalarySlipSP.sql". Array entries therefore carry no folder and
                ' no extension.
                sql = My.Computer.FileSystem.ReadAllText("scripts\Schema\" & name & ".sql")
                ExecuteNonQueryCommand(sql, True)
                ' The delete uses the same built path as the read. A script that executed is
                ' removed and skipped on later calls, just as in the fixed blocks.
                My.Computer.FileSystem.DeleteFile("scripts\Schema\" & name & ".sql")
            Catch ex As Exception

            End Try
        Next

    End Sub
End Class
