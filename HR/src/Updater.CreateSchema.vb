' Runs a fixed, ordered list of SQL script files from the relative folder scripts\Schema against
' the application database through the module updater's inherited ExecuteNonQueryCommand.
' CreateSchema reads each file's full text, executes it, and then deletes the file, so the folder
' itself records which scripts are still pending. Each file is handled in its own Try block with
' an empty Catch, so a missing file, a failing script or a failed delete skips only the rest of
' that one block, and the next file is still tried. The method returns nothing and reports
' nothing, so only the files left on disk show which scripts did not complete.
Partial Public Class Updater
    Inherits DevExpress.ExpressApp.Updating.ModuleUpdater

    ''' <summary>
    ''' Takes no input and keeps no state between calls other than the files on disk. A first call
    ''' with all files present executes each script and removes its file. A second call finds every
    ''' path missing, so each ReadAllText throws, every Catch absorbs it, and the call does nothing.
    ''' Scripts run strictly in the order of the blocks below.
    ''' </summary>
    Private Sub CreateSchema()
        ' Shared text buffer reused by every block. When ReadAllText throws, the assignment never
        ' happens and the execute line is skipped, so an earlier script's text is never run a
        ' second time.
        Dim strScript As String
        ' Each block follows the same pattern: read, execute, delete. The delete is reached only
        ' when both the read and the execute returned without throwing, which is what makes a
        ' script run once. A script whose execution throws stays on disk and is tried again on the
        ' next call.
        Try
            ' The path is relative, so it resolves against the process's current working
            ' directory. If that directory has no scripts\Schema folder, every read fails with a
            ' not-found error and all blocks silently do nothing.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddHoliday_create.sql")
            ' The whole file text is passed as one command string, with True as the second
            ' argument in every block.
            ExecuteNonQueryCommand(strScript, True)
            ' If the delete itself throws, for example because the file is read-only or locked,
            ' the script has already run but stays on disk and is executed again on the next call.
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddHoliday_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' Worked case: the previous file was present and this one is absent. The previous
            ' block runs and deletes its file. Here ReadAllText throws FileNotFoundException, the
            ' empty Catch absorbs it, and control moves on to the next block.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateNewVoucher_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateNewVoucher_create.sql")
        Catch ex As Exception
        End Try

        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\RejectVacation_create.sql")
            ' The read and the delete must use the identical path string. If they differ, the
            ' delete targets another file, this script stays in place, and it is executed again on
            ' every call.
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\RejectVacation_create.sql")
        Catch ex As Exception
        End Try

        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\StopFundForAllEmployee_create.sql")
            ' Catches are per block, so a failure here does not undo the scripts above. Those have
            ' already been executed and their files removed, while this one stays pending.
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\StopFundForAllEmployee_create.sql")
        Catch ex As Exception
        End Try

        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddFundsForAllEmployee_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddFundsForAllEmployee_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateEmployeeQualifications_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateEmployeeQualifications_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\testSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\testSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' Exceptions are discarded without logging. The only sign that a script failed is its
            ' file remaining in scripts\Schema after the call.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\ReverseChangesOnTimeAttendanceSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ReverseChangesOnTimeAttendanceSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\ReverseChangesOnTimeAttendanceSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ReverseChangesOnTimeAttendanceSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AcceptVacation_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AcceptVacation_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddBounsesForEmps_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddBounsesForEmps_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AllowOrNotOfCreateNewObject_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AllowOrNotOfCreateNewObject_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\ApprovedCalculateSalary_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\ApprovedCalculateSalary_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\BackUpDatabaseSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\BackUpDatabaseSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' Once this file has been deleted, the block does nothing. To run the script again,
            ' the file must be placed back in scripts\Schema before the next call.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CalculateSalary_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CalculateSalary_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CalculateVacationsBalanceTrigger_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CalculateVacationsBalanceTrigger_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CancelCalculatedSalarySP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CancelCalculatedSalarySP_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CancelCalculateVacations_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CancelCalculateVacations_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CheckOfVacations_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CheckOfVacations_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateAdvImage_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateAdvImage_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateAutoVacation_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateAutoVacation_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' A script that needs an object created by an earlier script relies only on block
            ' order. Moving a block changes which objects exist when its script runs, and a script
            ' that fails because of this stays pending until a later call.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeeCalendar_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeeCalendar_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeePlanSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeePlanSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateEmployeeTimesTableCard_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateEmployeeTimesTableCard_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateVariablesReport_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateVariablesReport_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\CreateVoucherDetail_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\CreateVoucherDetail_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\EmployeeWorkingTimes_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\EmployeeWorkingTimes_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\HrNotification_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\HrNotification_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\InitialCreateTempPlan_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\InitialCreateTempPlan_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' ReadAllText without an encoding argument detects a byte-order mark and otherwise
            ' reads the text as UTF-8. A script saved in another code page can therefore reach the
            ' database with altered characters.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\Insert_tblCurrencyRateArchive_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\Insert_tblCurrencyRateArchive_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\InsertNewLicenseType_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\InsertNewLicenseType_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\PromotSelectedEmployees_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\PromotSelectedEmployees_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\RefreshCalender_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\RefreshCalender_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\SelectAllEmp_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\SelectAllEmp_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\StopRepeaterLogs_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\StopRepeaterLogs_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\tempPlanSP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\tempPlanSP_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\TotalSalarySP_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\TotalSalarySP_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' A block added for a new script must keep all three steps inside its own Try. A read
            ' placed outside a Try would let one missing file throw out of CreateSchema and skip
            ' every block after it.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\TriggerNewEmployee_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\TriggerNewEmployee_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\UnSelectAllEmp_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UnSelectAllEmp_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateEmployeeCard_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateEmployeeCard_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateGeneralSetting_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateGeneralSetting_create.sql")
        Catch ex As Exception
        End Try
        Try
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\UpdateVoucherDetail_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\UpdateVoucherDetail_create.sql")
        Catch ex As Exception
        End Try
        Try
            ' This is the last block. After it returns, any file still in scripts\Schema is one
            ' whose read, execute or delete threw during this call, or one not listed in any
            ' block.
            strScript = My.Computer.FileSystem.ReadAllText("scripts\Schema\AddBounsesForEmpsAtView_create.sql")
            ExecuteNonQueryCommand(strScript, True)
            My.Computer.FileSystem.DeleteFile("scripts\Schema\AddBounsesForEmpsAtView_create.sql")
        Catch ex As Exception
        End Try
    End Sub


End Class
