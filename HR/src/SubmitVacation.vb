' Adds supervisor and HR accept and reject actions for Vacation and Leave records to an XAF view
' controller. The constructor limits each action to current objects whose opinion fields match a
' criteria string, and OnActivated can disable all eight actions depending on the current user's
' roles. Each Execute handler reads the view's current object and changes its opinion. The HR
' handlers also run stored procedures or raw SQL through the object space's XPO session. Every
' handler ends by committing and refreshing the object space, so values written straight to the
' database appear in the view.
Imports System
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Utils
Imports FundAccountingSys.Module

Partial Public Class SubmitVacation
    Inherits ViewController


    Public Sub New()
        MyBase.New()

        ' Required for Windows.Forms Class Composition Designer support
        InitializeComponent()
        RegisterActions(components)

        ' The raw SQL below stores 1 when HR accepts and 2 when HR rejects. HR accept needs
        ' HrOpinion 0, but HR reject of a vacation only excludes 2, so an accepted vacation can
        ' still be rejected while its SalaryMonth is 0.
        BtnHrAcceptVacation.TargetObjectsCriteria = "HrOpinion = 0"
        BtnHrRejectVacation.TargetObjectsCriteria = "SalaryMonth = 0 and  HrOpinion <> 2"

        BtnHrAcceptLeave.TargetObjectsCriteria = "HrOpinion = 0"
        BtnHrRejectLeave.TargetObjectsCriteria = "HrOpinion = 0"

        ' Supervisor actions need both opinions at 0, so once HR has decided, the supervisor can
        ' no longer act on the record.
        BtnSupervisorAcceptVacation.TargetObjectsCriteria = "SupervisorOpinion = 0 AND HrOpinion = 0"
        BtnSupervisorRejectVacation.TargetObjectsCriteria = "SupervisorOpinion = 0 AND HrOpinion = 0"

        BtnSupervisorAcceptLeave.TargetObjectsCriteria = "SupervisorOpinion = 0 AND HrOpinion = 0"
        BtnSupervisorRejectLeave.TargetObjectsCriteria = "SupervisorOpinion = 0 AND HrOpinion = 0"

        ' Add any other constructor code after InitializeComponent call.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' The role check runs for every connection string except this exact in-memory provider
        ' text; with that one, the "Status" enable items are never set.
        If (Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;") Then
            CheckPermissionForActions()
        End If
    End Sub

    ''' <summary>
    ''' All eight actions are first disabled under the "Status" key, then re-enabled together if any
    ''' role of the current user is supervisor or administrative. Exit For stops at the first such
    ''' role, and each role is cast to ExtendedSecurityRole as it is enumerated.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        BtnHrAcceptLeave.Enabled.SetItemValue("Status", False)
        BtnHrAcceptVacation.Enabled.SetItemValue("Status", False)
        BtnHrRejectLeave.Enabled.SetItemValue("Status", False)
        BtnHrRejectVacation.Enabled.SetItemValue("Status", False)
        BtnSupervisorAcceptLeave.Enabled.SetItemValue("Status", False)
        BtnSupervisorAcceptVacation.Enabled.SetItemValue("Status", False)
        BtnSupervisorRejectLeave.Enabled.SetItemValue("Status", False)
        BtnSupervisorRejectVacation.Enabled.SetItemValue("Status", False)
        For Each item As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If (item.IsSupervisor = True) Or (item.IsAdministrative = True) Then
                BtnHrAcceptLeave.Enabled.SetItemValue("Status", True)
                BtnHrAcceptVacation.Enabled.SetItemValue("Status", True)
                BtnHrRejectLeave.Enabled.SetItemValue("Status", True)
                BtnHrRejectVacation.Enabled.SetItemValue("Status", True)
                BtnSupervisorAcceptLeave.Enabled.SetItemValue("Status", True)
                BtnSupervisorAcceptVacation.Enabled.SetItemValue("Status", True)
                BtnSupervisorRejectLeave.Enabled.SetItemValue("Status", True)
                BtnSupervisorRejectVacation.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub


    ''' <summary>
    ''' Accepts only while the HR opinion is waiting and the supervisor has not rejected, so a
    ''' still-waiting supervisor opinion does not block HR. AcceptVacation runs before
    ''' HrNotification with code 2, and the opinion becomes Acceptable only after both calls return.
    ''' </summary>
    Private Sub BtnHrAcceptVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnHrAcceptVacation.Execute
        Dim uow As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
        Dim item_Vacation As Vacation = CType(Me.View.CurrentObject, Vacation)
        If item_Vacation.HrOpinion = Vacation.OpinionList.Waitting Then

            'SuperVisor Accept
            If item_Vacation.SupervisorOpinion <> Vacation.OpinionList.Reject Then
                Try
                    uow.ExecuteSproc("AcceptVacation", (New DevExpress.Data.Filtering.OperandValue(item_Vacation.Oid)))
                    uow.ExecuteSproc("HrNotification", 2, New DevExpress.Data.Filtering.OperandValue(item_Vacation.Oid))
                    item_Vacation.HrOpinion = Vacation.OpinionList.Acceptable
                Catch ex As Exception
                    ' A failure in either procedure only shows this message. The HR opinion
                    ' stays waiting.
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "EmployeeHasNotTimeWorkingTable"))
                End Try
            Else
                ' Nothing is changed on this path, but the commit and refresh below still run.
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "SupervisorRejectedVacation"))
            End If
        End If

        ' The commit saves the in-memory opinion change. The refresh reloads objects so that rows
        ' changed by the stored procedures are shown.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    Private Sub BtnHrRejectVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnHrRejectVacation.Execute

        Dim item_Vacation As Vacation = CType(Me.View.CurrentObject, Vacation)
        Dim uow As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session

        Dim count As Short

        ' Counts this employee's HR-accepted vacations (HrOpinion 1) that overlap the current one.
        ' A match is a stored vacation that contains the start date, contains the end date, or
        ' lies fully inside the range. Each date literal is built as year-month-day without zero
        ' padding, and the scalar result is stored in a Short.
        count = uow.ExecuteScalar(" select COUNT(*)  from Vacation   where HrOpinion =  1  and (  (CONVERT(date,startdate) <= CONVERT(date,'" & item_Vacation.StartDate.Year & "-" & item_Vacation.StartDate.Month & "-" & item_Vacation.StartDate.Day & "')  and CONVERT(date,EndDate) >= CONVERT(date,'" & item_Vacation.StartDate.Year & "-" & item_Vacation.StartDate.Month & "-" & item_Vacation.StartDate.Day & "'))  or  (CONVERT(date,startdate) <= CONVERT(date,'" & item_Vacation.EndDate.Year & "-" & item_Vacation.EndDate.Month & "-" & item_Vacation.EndDate.Day & "')  and CONVERT(date,EndDate) >= CONVERT(date,'" & item_Vacation.EndDate.Year & "-" & item_Vacation.EndDate.Month & "-" & item_Vacation.EndDate.Day & "'))  or  (CONVERT(date,startdate) >= CONVERT(date,'" & item_Vacation.StartDate.Year & "-" & item_Vacation.StartDate.Month & "-" & item_Vacation.StartDate.Day & "')  and CONVERT(date,EndDate) <= CONVERT(date,'" & item_Vacation.EndDate.Year & "-" & item_Vacation.EndDate.Month & "-" & item_Vacation.EndDate.Day & "'))  )  and HrEmployee = '" & item_Vacation.HrEmployee.Oid.ToString() & "' ")

        ' When the current vacation is itself accepted and overlaps only itself, the count is 1
        ' and rejection goes ahead. A second overlapping accepted vacation makes the count 2 and
        ' blocks it.
        If count > 1 Then
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "DublicateInVacation"))
        Else
            ' The opinion is set in memory first, and the commit below saves it. RejectVacation
            ' and HrNotification with code -2 (the accept path passes 2) then run directly against
            ' the database.
            item_Vacation.HrOpinion = Vacation.OpinionList.Reject

            uow.ExecuteSproc("RejectVacation", New DevExpress.Data.Filtering.OperandValue(item_Vacation.Oid))
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "RejectVacationSuccessfully"))

            uow.ExecuteSproc("HrNotification", -2, New DevExpress.Data.Filtering.OperandValue(item_Vacation.Oid))

        End If

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Only a waiting supervisor opinion is changed. Unlike the HR path, no stored procedures run
    ''' here.
    ''' </summary>
    Private Sub BtnSupervisorAcceptVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnSupervisorAcceptVacation.Execute
        Dim item_Vacation As Vacation = CType(Me.View.CurrentObject, Vacation)
        If item_Vacation.SupervisorOpinion = Vacation.OpinionList.Waitting Then
            item_Vacation.SupervisorOpinion = Vacation.OpinionList.Acceptable
        End If

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    Private Sub BtnSupervisorRejectVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnSupervisorRejectVacation.Execute

        Dim item_Vacation As Vacation = CType(Me.View.CurrentObject, Vacation)
        If item_Vacation.SupervisorOpinion = Vacation.OpinionList.Waitting Then
            item_Vacation.SupervisorOpinion = Vacation.OpinionList.Reject
        End If

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' This repeats the action criteria check on both opinions, so a stale view cannot reject a
    ''' record that HR has already decided.
    ''' </summary>
    Private Sub BtnSupervisorRejectLeave_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnSupervisorRejectLeave.Execute

        Dim item_Leave As Leave = CType(Me.View.CurrentObject, Leave)
        If (item_Leave.SupervisorOpinion = Leave.OpinionList.Waitting And item_Leave.HrOpinion = Leave.OpinionList.Waitting) Then
            item_Leave.SupervisorOpinion = Leave.OpinionList.Reject
        End If

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

    ''' <summary>
    ''' Only the supervisor opinion is checked here. The HR opinion is left to the action's
    ''' criteria.
    ''' </summary>
    Private Sub BtnSupervisorAcceptLeave_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnSupervisorAcceptLeave.Execute

        Dim item_Leave As Leave = CType(Me.View.CurrentObject, Leave)
        If (item_Leave.SupervisorOpinion = Leave.OpinionList.Waitting) Then
            item_Leave.SupervisorOpinion = Leave.OpinionList.Acceptable
        End If
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

    ''' <summary>
    ''' Pending edits are committed first, then HrOpinion 1 is written by raw SQL instead of through
    ''' the object. The refresh at the end loads that value back into the view.
    ''' </summary>
    Private Sub BtnHrAcceptLeave_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnHrAcceptLeave.Execute

        Dim item_Leave As Leave = CType(Me.View.CurrentObject, Leave)
        If (item_Leave.HrOpinion = Leave.OpinionList.Waitting) Then
            Dim uow As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
            ObjectSpace.CommitChanges()
            Dim sqlQueryUpdateLeave As String = " update Leave  set HrOpinion = 1  where  Oid = '" & item_Leave.Oid.ToString() & "' "
            uow.ExecuteNonQuery(sqlQueryUpdateLeave)

            ObjectSpace.CommitChanges()

            ' Appends a fixed note to this employee's time rows whose DateOfIn falls on the
            ' leave's LeaveDate. The DATEADD/DATEDIFF pair cuts both values to midnight so times
            ' of day are ignored. isnull turns a null Notes into a space first, since
            ' concatenating with null yields null.
            Dim sqlQuery As String = " update TimesEmployeeTable  set Notes = isnull (Notes,' ' )+ N'مغادرة'   where  DATEADD(dd, 0, DATEDIFF(dd, 0, DateOfIn)) =  DATEADD(dd, 0, DATEDIFF(dd, 0, ( select LeaveDate from Leave where oid = '" & item_Leave.Oid.ToString() & "' ) ))  and HrEmployee = '" & item_Leave.HrEmployee.Oid.ToString & "' "
            uow.ExecuteNonQuery(sqlQuery)
        End If
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

    ''' <summary>
    ''' No waiting check is made here; only the action criteria (HrOpinion 0) gate it. Both the
    ''' in-memory property and the SQL update set the reject value 2.
    ''' </summary>
    Private Sub BtnHrRejectLeave_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BtnHrRejectLeave.Execute

        Dim item_Leave As Leave = CType(Me.View.CurrentObject, Leave)
        item_Leave.HrOpinion = Leave.OpinionList.Reject
        Dim uow As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session

        Dim sqlQueryUpdateLeave As String = " update Leave  set HrOpinion = 2  where  Oid = '" & item_Leave.Oid.ToString() & "' "
        uow.ExecuteNonQuery(sqlQueryUpdateLeave)

        ObjectSpace.CommitChanges()

        ' Matches the same day and employee rows as the accept path, but only appends a space to
        ' their Notes.
        Dim sqlQuery As String = " update TimesEmployeeTable  set Notes = Notes + ' '   where  DATEADD(dd, 0, DATEDIFF(dd, 0, DateOfIn)) =  DATEADD(dd, 0, DATEDIFF(dd, 0, ( select LeaveDate from Leave where oid = '" & item_Leave.Oid.ToString() & "' ) ))  and HrEmployee = '" & item_Leave.HrEmployee.Oid.ToString() & "' "
        uow.ExecuteNonQuery(sqlQuery)
        ' The success message is shown before the final commit and refresh run.
        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "RejectLeaveSuccessfully"))

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub
End Class
