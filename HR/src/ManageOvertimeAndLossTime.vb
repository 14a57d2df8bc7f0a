' Gives supervisors and administrative users actions on the current attendance record
' (TimesEmployeeTable) to settle its overtime or loss time. The overtime or loss time can be paid
' or deducted on salary, turned into a vacation balance entry, exempted, turned into a leave, or
' reset. Each handler changes the current object, marks it Processed, commits the object space and
' refreshes it. The vacation handlers create an EmployeeVacationBalance linked back through
' TimesEmployeeTableOid. That link is what the reclassify and cancel handlers look up to delete
' the entry again. Action availability is decided once per activation from the current user's
' roles.
Imports HR.TimesEmployeeTable
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Xpo
Imports FundAccountingSys.Module

Public Class ManageOvertimeAndLossTime
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' InitializeComponent builds the actions whose Execute events the handlers below subscribe to,
    ''' and RegisterActions adds them to this controller.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()

        MyBase.OnActivated()

        ' With the exact in-memory provider string, no "Status" item is set, so the actions keep
        ' their default enabled state.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    Private Sub CheckPermissionForActions()
        ' Enabled is a keyed list where any False item disables the action, so every action is
        ' first switched off under the "Status" key and re-enabled below only for qualifying
        ' roles.
        Me.AddAsLossTime.Enabled.SetItemValue("Status", False)
        Me.AddAsOvertime.Enabled.SetItemValue("Status", False)
        Me.AddOvertimeVacation.Enabled.SetItemValue("Status", False)
        Me.AddLosstimeVacation.Enabled.SetItemValue("Status", False)
        Me.NeglectOverTime.Enabled.SetItemValue("Status", False)
        Me.ExemptionLossTime.Enabled.SetItemValue("Status", False)
        Me.CreateLeave.Enabled.SetItemValue("Status", False)
        Me.CancelManagedLosstime.Enabled.SetItemValue("Status", False)
        Me.CancelManagedOvertime.Enabled.SetItemValue("Status", False)

        ' The first role that is supervisor or administrative re-enables all nine actions and ends
        ' the loop; if no role qualifies, they stay disabled.
        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor Or role.IsAdministrative Then
                Me.AddAsLossTime.Enabled.SetItemValue("Status", True)
                Me.AddAsOvertime.Enabled.SetItemValue("Status", True)
                Me.AddOvertimeVacation.Enabled.SetItemValue("Status", True)
                Me.AddLosstimeVacation.Enabled.SetItemValue("Status", True)
                Me.NeglectOverTime.Enabled.SetItemValue("Status", True)
                Me.ExemptionLossTime.Enabled.SetItemValue("Status", True)
                Me.CreateLeave.Enabled.SetItemValue("Status", True)
                Me.CancelManagedLosstime.Enabled.SetItemValue("Status", True)
                Me.CancelManagedOvertime.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Switches the record's overtime to a salary bonus, first deleting the InsteadOfOvertime
    ''' balance that an earlier AddOvertimeVacation created so the overtime is not compensated
    ''' twice.
    ''' </summary>
    Private Sub AddAsOvertime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddAsOvertime.Execute


        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject
        If tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.AddToVacation Then
            ' FindObject returns one matching balance or Nothing; the criteria pair the record
            ' link with the vacation type, so a loss-time balance of the same record is left
            ' alone.
            Dim vacBalanceObj As EmployeeVacationBalance = ObjectSpace.FindObject(Of EmployeeVacationBalance)( _
                         DevExpress.Data.Filtering.CriteriaOperator.Parse("TimesEmployeeTableOid = ? And VacationType = ?", _
                         tmpobj, HR.EmployeeVacationBalance.VacationTypeList.InsteadOfOvertime))
            If Not IsNothing(vacBalanceObj) Then
                vacBalanceObj.Delete()
            End If
        End If

        tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.BonusOnSalary
        tmpobj.Processed = True

        ' CommitChanges saves the status, the Processed flag and any deletion together, and
        ' Refresh reloads the view so it shows the saved state.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub
    ''' <summary>
    ''' Mirror of AddAsOvertime for loss time: removes an InsteadOfLossTime balance if the record
    ''' had been sent to vacation, then marks it as a salary deduction.
    ''' </summary>
    Private Sub AddAsLossTime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddAsLossTime.Execute

        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject
        If tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.Vacation Then
            Dim vacBalanceObj As EmployeeVacationBalance = ObjectSpace.FindObject(Of EmployeeVacationBalance)( _
                         DevExpress.Data.Filtering.CriteriaOperator.Parse("TimesEmployeeTableOid = ? And VacationType = ?", _
                         tmpobj, HR.EmployeeVacationBalance.VacationTypeList.InsteadOfLossTime))
            If Not IsNothing(vacBalanceObj) Then
                vacBalanceObj.Delete()
            End If
        End If

        tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.DeductionFromSalary
        tmpobj.Processed = True

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub
    ''' <summary>
    ''' Converts the record's overtime into a positive vacation balance measured against the
    ''' employee's average scheduled time per calendar day in the month of DateOfIn.
    ''' </summary>
    Private Sub AddOvertimeVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddOvertimeVacation.Execute
        Dim numOfDaysCalendar As Double = 0

        Dim tmpobj As TimesEmployeeTable = DirectCast(Me.View.CurrentObject, TimesEmployeeTable)
        ' Returning early when the status is already AddToVacation keeps repeated clicks from
        ' creating a second balance entry.
        If tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.AddToVacation Then
            Exit Sub
        End If
        ' These changes stay pending in the object space until the single CommitChanges at the
        ' end, together with the new balance.
        tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.AddToVacation
        tmpobj.Processed = True
        ' The raw SQL below runs through the XPO session of this object space, so XPObjectSpace is
        ' required; isnull(GCRecord,0) = 0 skips rows XPO has marked as deleted.
        Dim sess As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session


        ' Sums scheduled time from the default calendar of the employee's work period (the first
        ' linked working table). It covers days of the DateOfIn month that have no employeePlan
        ' row for this employee.
        numOfDaysCalendar += sess.ExecuteScalar(" Select isnull(sum(EndTime - StartTime), 0) " & _
      "      from CalendarTable " & _
    "     where WorkingTable = (SELECT Top 1 [WorkingTables] " & _
     "     FROM [WorkPeriodWorkPeriods_WorkingTableWorkingTables] " & vbTab & vbTab & _
        "where WorkPeriods = (select WorkPeriod from hremployee where oid = '" + tmpobj.HrEmployee.Oid.ToString() + "')  " & vbTab & vbTab & _
        "and isnull(GCRecord,0) = 0)" & _
     " and DateOfDay not in (select Workdate from employeePlan where isnull(GCRecord,0) = 0 and Employee = '" + tmpobj.HrEmployee.Oid.ToString() + "' )" & _
     " and isnull(GCRecord,0) = 0" & _
    " and DatePart(Year,DateOfDay) = DatePart(Year,(select dateofin from timesemployeetable where oid = '" + tmpobj.Oid.ToString() + "'))" & _
            " and DatePart(month,DateOfDay) = DatePart(month,(select dateofin from timesemployeetable where oid = '" + tmpobj.Oid.ToString() + "')) ")

        ' Adds the scheduled time of days that do have an employeePlan row, taken from the
        ' calendar of the plan's own working table. Planned days thus replace, not add to, the
        ' default calendar.
        numOfDaysCalendar += sess.ExecuteScalar(" " & _
        " select isnull(sum(EndTime - StartTime), 0) " & _
        "   from employeePlan inner join Calendartable on employeePlan.WorkingTable = Calendartable.WorkingTable and employeePlan.WorkDate = Calendartable.DateOfDay " & _
        "  where Employee = '" & tmpobj.HrEmployee.Oid.ToString() & "' " & _
        "  and isnull(employeePlan.GCRecord,0) = 0 " & _
        "  and isnull(Calendartable.GCRecord,0) = 0 " & _
        "  and DatePart(Year,WorkDate) = DatePart(Year,(select dateofin from timesemployeetable where oid = '" & tmpobj.Oid.ToString() & "')) " & _
        "  and DatePart(month,WorkDate) = DatePart(month,(select dateofin from timesemployeetable where oid = '" & tmpobj.Oid.ToString() & "')) ")

        ' Divides by the days of the month of DateOfIn (31 for any day of January), giving an
        ' average per calendar day. When the month has no
        ' calendar time, this becomes 0 and the Double quotient below is infinite, or NaN when the
        ' minutes are also 0.
        numOfDaysCalendar /= sess.ExecuteScalar("select datediff(day, " & _
                                "dateadd(month, datediff(month, 0, (select dateofin from timesemployeetable " & _
                                "where oid = '" & tmpobj.Oid.ToString() & "')), 0), " & _
                                "dateadd(month, datediff(month, 0, (select dateofin from timesemployeetable " & _
                                "where oid = '" & tmpobj.Oid.ToString() & "')) + 1, 0))")

        ' The new balance is linked to this record through TimesEmployeeTableOid so the other
        ' handlers can find and delete it.
        Dim newObject As EmployeeVacationBalance
        newObject = Me.ObjectSpace.CreateObject(Of EmployeeVacationBalance)()
        newObject.HrEmployee = tmpobj.HrEmployee
        ' The overtime minutes are multiplied by 60 and rounded by CLng before dividing. For
        ' example, 90 minutes gives 5400, and a month sum of 3100 over 31 days gives 100 per day,
        ' so DaysNo is 54.
        newObject.DaysNo = CLng(tmpobj.TotalOvertimeMinutes * 60) / numOfDaysCalendar
        newObject.VacationType = HR.EmployeeVacationBalance.VacationTypeList.InsteadOfOvertime
        newObject.SubmissionDate = DateTime.Now
        newObject.Month = 0
        newObject.TimesEmployeeTableOid = tmpobj
        newObject.Notes = "تلقائي، بدل من العمل الإضافي"
        ' The last-update user is loaded by key from the same session so the reference belongs to
        ' this object space's session.
        newObject.LUUser = sess.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        newObject.LUDate = DateTime.Now
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub
    ''' <summary>
    ''' Same calculation as AddOvertimeVacation, but for loss time, with the guard on the Vacation
    ''' status and a negative balance of type InsteadOfLossTime.
    ''' </summary>
    Private Sub AddLosstimeVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddLosstimeVacation.Execute
        Dim numOfDaysCalendar As Double = 0
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject
        If tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.Vacation Then
            Exit Sub
        End If
        tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.Vacation
        tmpobj.Processed = True
        Dim sess As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session

        numOfDaysCalendar += sess.ExecuteScalar(" Select isnull(sum(EndTime - StartTime), 0) " & _
      "      from CalendarTable " & _
    "     where WorkingTable = (SELECT Top 1 [WorkingTables] " & _
     "     FROM [WorkPeriodWorkPeriods_WorkingTableWorkingTables] " & vbTab & vbTab & _
        "where WorkPeriods = (select WorkPeriod from hremployee where oid = '" + tmpobj.HrEmployee.Oid.ToString() + "')  " & vbTab & vbTab & _
        "and isnull(GCRecord,0) = 0)" & _
     " and DateOfDay not in (select Workdate from employeePlan where isnull(GCRecord,0) = 0 and Employee = '" + tmpobj.HrEmployee.Oid.ToString() + "' )" & _
     " and isnull(GCRecord,0) = 0" & _
    " and DatePart(Year,DateOfDay) = DatePart(Year,(select dateofin from timesemployeetable where oid = '" + tmpobj.Oid.ToString() + "'))" & _
            " and DatePart(month,DateOfDay) = DatePart(month,(select dateofin from timesemployeetable where oid = '" + tmpobj.Oid.ToString() + "')) ")

        numOfDaysCalendar += sess.ExecuteScalar(" " & _
        " select isnull(sum(EndTime - StartTime), 0) " & _
        "   from employeePlan inner join Calendartable on employeePlan.WorkingTable = Calendartable.WorkingTable and employeePlan.WorkDate = Calendartable.DateOfDay " & _
        "  where Employee = '" & tmpobj.HrEmployee.Oid.ToString() & "' " & _
        "  and isnull(employeePlan.GCRecord,0) = 0 " & _
        "  and isnull(Calendartable.GCRecord,0) = 0 " & _
        "  and DatePart(Year,WorkDate) = DatePart(Year,(select dateofin from timesemployeetable where oid = '" & tmpobj.Oid.ToString() & "')) " & _
        "  and DatePart(month,WorkDate) = DatePart(month,(select dateofin from timesemployeetable where oid = '" & tmpobj.Oid.ToString() & "')) ")

        numOfDaysCalendar /= sess.ExecuteScalar("select datediff(day, " & _
                                "dateadd(month, datediff(month, 0, (select dateofin from timesemployeetable " & _
                                "where oid = '" & tmpobj.Oid.ToString() & "')), 0), " & _
                                "dateadd(month, datediff(month, 0, (select dateofin from timesemployeetable " & _
                                "where oid = '" & tmpobj.Oid.ToString() & "')) + 1, 0))")

        Dim newObject As EmployeeVacationBalance
        newObject = Me.ObjectSpace.CreateObject(Of EmployeeVacationBalance)()
        newObject.HrEmployee = tmpobj.HrEmployee
        ' The sign is flipped so loss time reduces the vacation balance. For example, 30 minutes
        ' gives -1800, and with 100 per day DaysNo is -18.
        newObject.DaysNo = CLng(-CLng(1) * (tmpobj.TotalLossTimeMinutes * 60)) / numOfDaysCalendar
        newObject.VacationType = HR.EmployeeVacationBalance.VacationTypeList.InsteadOfLossTime
        newObject.SubmissionDate = DateTime.Now
        newObject.Month = 0
        newObject.TimesEmployeeTableOid = tmpobj
        newObject.Notes = "تلقائي، بدل نقص دوام"
        newObject.LUUser = sess.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        newObject.LUDate = DateTime.Now
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

    ''' <summary>
    ''' Marks loss time as exempt and appends a fixed note. Running it again appends the note again,
    ''' and a Nothing note is treated as empty by the string concatenation.
    ''' </summary>
    Private Sub ExemptionLossTime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ExemptionLossTime.Execute
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject

        tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.Exemption
        tmpobj.Notes += " - إهمال تلقائي - "
        tmpobj.Processed = True

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub
    ''' <summary>
    ''' Overtime counterpart of ExemptionLossTime, with the same note appended on each run.
    ''' </summary>
    Private Sub NeglectOverTime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles NeglectOverTime.Execute
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject

        tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.Exemption
        tmpobj.Notes += " - إهمال تلقائي - "
        tmpobj.Processed = True

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Marks the loss time as a leave and creates a Leave row. The row is committed first so it
    ''' exists in the database with an Oid. A raw UPDATE then fills its columns, and a second
    ''' statement notes the leave on the employee's attendance rows.
    ''' </summary>
    Private Sub CreateLeave_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateLeave.Execute
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject

        tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.Leave
        tmpobj.Processed = True

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        ' Only LeaveDate is set through the object; every other Leave column is written by the
        ' UPDATE below, which targets this object's Oid.
        Dim leaveObj As Leave = Me.ObjectSpace.CreateObject(Of Leave)()
        leaveObj.LeaveDate = tmpobj.DateOfIn.Date

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        ' LossHours is read as hours and minutes in two decimals. For example, 1.30 becomes 130,
        ' and 1 * 60 + 30 gives 90 minutes. HoursNumberNew then gets 1.5 and tohour gets 5400.
        Dim dblToHour As Int64 = CLng((tmpobj.LossHours * 100))
        dblToHour = CLng((dblToHour \ 100) * 60 + dblToHour Mod 100)

        ' The card number and job title are quoted with doubled single quotes; the numeric values
        ' go in through ToString.
        Dim str1 As String = _
                            "UPDATE [Leave] " & _
 "SET [LeaveDate] = (select DateOfIn from TimesEmployeeTable where [Oid] = '" + tmpobj.Oid.ToString + "' ) " & _
     " ,[SupervisorOpinion] = 1" & _
     " ,[SubmissionDate] = GETDATE() " & _
     " ,[HoursNumber] = " + tmpobj.LossHours.ToString + " " & _
     " ,[HoursNumberNew] = " + (dblToHour / 60).ToString + " " & _
     " ,[leavehour] = " + 0.ToString + " " & _
     " ,[tohour] = " + (dblToHour * 60).ToString + " " & _
     " ,[Notes] = N'مغادرة أنشأت بشكل تلقائي'" & _
     " ,[HrEmployee] = '" & tmpobj.HrEmployee.Oid.ToString() & "' " & _
     " ,[EmployeeCardNo] = '" & tmpobj.HrEmployee.CardNo.ToString().Replace("'", "''") & "'" & _
     " ,[EmployeeJobTitle] = '" & tmpobj.HrEmployee.JobTitle.NativeName.ToString().Replace("'", "''") & "'" & _
     " ,[HrOpinion] = 1" & _
" WHERE [Oid] = '" + leaveObj.Oid.ToString + "' "

        ' Appends a leave note to every attendance row of this employee whose DateOfIn falls on
        ' the leave's day, comparing dates with the time of day stripped.
        Dim str2 As String = _
        " update TimesEmployeeTable " & _
        " set Notes = isnull (Notes, ' ')+ N' مغادرة'  " & _
        " where  DATEADD(dd, 0, DATEDIFF(dd, 0, DateOfIn)) = " & _
               " DATEADD(dd, 0, DATEDIFF(dd, 0, ( select LeaveDate from Leave where oid = '" + leaveObj.Oid.ToString + "' ) )) " & _
               " and HrEmployee = '" + tmpobj.HrEmployee.Oid.ToString + "' "

        Dim sess As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
        ' Both statements run after the last Refresh, so the loaded objects and the view keep the
        ' values read before these updates.
        sess.ExecuteNonQuery(str1)
        sess.ExecuteNonQuery(str2)

    End Sub
    ''' <summary>
    ''' Resets loss-time handling to Nothing and clears Processed. When the status was Vacation, it
    ''' also deletes the linked balance that AddLosstimeVacation created.
    ''' </summary>
    Private Sub CancelManagedLosstime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CancelManagedLosstime.Execute
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject
        If tmpobj.LossTimeStatus = LossTimeStatusList.Vacation Then
            ' This lookup matches the TimesEmployeeTableOid link alone, without the vacation type,
            ' and FindObject yields at most one balance.
            Dim vacBalanceObj As EmployeeVacationBalance = ObjectSpace.FindObject(Of EmployeeVacationBalance)( _
                         New DevExpress.Data.Filtering.BinaryOperator("TimesEmployeeTableOid", tmpobj.Oid.ToString))
            If Not IsNothing(vacBalanceObj) Then
                ' Every branch ends in the same reset and commit; they differ only in whether a
                ' balance is deleted in the same commit.
                tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.[Nothing]
                tmpobj.Processed = False
                vacBalanceObj.Delete()
                ObjectSpace.CommitChanges()
                ObjectSpace.Refresh()
            Else
                tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.[Nothing]
                tmpobj.Processed = False
                ObjectSpace.CommitChanges()
                ObjectSpace.Refresh()
            End If
        Else
            tmpobj.LossTimeStatus = HR.TimesEmployeeTable.LossTimeStatusList.[Nothing]
            tmpobj.Processed = False
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Overtime counterpart of CancelManagedLosstime: resets the status to Nothing and clears
    ''' Processed. When the status was AddToVacation, it also deletes the linked balance.
    ''' </summary>
    Private Sub CancelManagedOvertime_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CancelManagedOvertime.Execute
        Dim tmpobj As TimesEmployeeTable = Me.View.CurrentObject
        If tmpobj.OverTimeStatus = OverTimeStatusList.AddToVacation Then
            ' As in CancelManagedLosstime, the balance is found by the record link alone, and at
            ' most one is deleted.
            Dim vacBalanceObj As EmployeeVacationBalance = ObjectSpace.FindObject(Of EmployeeVacationBalance)( _
                         New DevExpress.Data.Filtering.BinaryOperator("TimesEmployeeTableOid", tmpobj.Oid.ToString))
            If Not IsNothing(vacBalanceObj) Then
                tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.[Nothing]
                tmpobj.Processed = False
                vacBalanceObj.Delete()
                ObjectSpace.CommitChanges()
                ObjectSpace.Refresh()
            Else
                tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.[Nothing]
                tmpobj.Processed = False
                ObjectSpace.CommitChanges()
                ObjectSpace.Refresh()
            End If
        Else
            tmpobj.OverTimeStatus = HR.TimesEmployeeTable.OverTimeStatusList.[Nothing]
            tmpobj.Processed = False
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
        End If
    End Sub

End Class
