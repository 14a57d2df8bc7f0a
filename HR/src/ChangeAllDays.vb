' Works on the current CalendarTable record in an XAF view. On activation against a store other
' than the in-memory provider, it turns off two propagation actions unless the current user has a
' supervisor or administrative role. Each propagation action commits pending edits, copies the
' current day's times and break settings onto matching CalendarTable records in the same
' ObjectSpace, and commits again. A third action sends the current day's date parts and keys to a
' stored procedure and reports the outcome in a localized message box.
Imports System.ComponentModel
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors

Partial Public Class ChangeAllDays
    Inherits DevExpress.ExpressApp.ViewController

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Please add any initialization code after InitializeComponent().
        Me.RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' When the in-memory provider is used, the permission check is skipped and both actions
        ' keep their default enabled state.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            Call CheckPermissionForActions()
        End If
    End Sub

    Private Sub CheckPermissionForActions()
        ' Both actions start disabled under the "Status" key, and the first qualifying role
        ' re-enables them, so a user with no such role, or no roles at all, leaves them disabled.
        ChangesForAllDaysOfWeek.Enabled.SetItemValue("Status", False)
        ChangeForAllDays.Enabled.SetItemValue("Status", False)
        For Each Role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If Role.IsSupervisor = True Or Role.IsAdministrative = True Then
                ChangesForAllDaysOfWeek.Enabled.SetItemValue("Status", True)
                ChangeForAllDays.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub

    Private Sub ChangeForAllDays_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ChangeForAllDays.Execute
        ' Committing first persists pending edits to the current day before the collection is
        ' loaded and changed.
        ObjectSpace.CommitChanges()
        Dim CurrentDay As CalendarTable = CType(View.CurrentObject, CalendarTable)
        Dim CalendarTableCollectionSource As New CollectionSource(ObjectSpace, GetType(CalendarTable))
        CalendarTableCollectionSource.BeginUpdateCriteria()
        ' Every day sharing the current WorkingTable matches, including the current day itself,
        ' and unlike the day-of-week action, Status is not copied.
        CalendarTableCollectionSource.Criteria.Add("CalendarTable", New BinaryOperator("WorkingTable", CurrentDay.WorkingTable))
        CalendarTableCollectionSource.EndUpdateCriteria()
        For Each Day As CalendarTable In CalendarTableCollectionSource.List
            Day.StartTime = CurrentDay.StartTime
            Day.EndTime = CurrentDay.EndTime
            Day.AutoBreak = CurrentDay.AutoBreak
            Day.BreakMinutes = CurrentDay.BreakMinutes
            Day.DeductBreakAfterNoOfHours = CurrentDay.DeductBreakAfterNoOfHours
        Next
        ObjectSpace.CommitChanges()
    End Sub

    Private Sub ChangesForAllDaysOfWeek_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ChangesForAllDaysOfWeek.Execute
        ObjectSpace.CommitChanges()
        Dim CurrentDay As CalendarTable = CType(View.CurrentObject, CalendarTable)
        Dim CalendarTableCollectionSource As New CollectionSource(ObjectSpace, GetType(CalendarTable))
        CalendarTableCollectionSource.BeginUpdateCriteria()
        ' For a current day with DayName Monday in table X, only the Mondays of X are updated, and
        ' their Status is copied as well.
        CalendarTableCollectionSource.Criteria.Add("CalendarTable", New BinaryOperator("DayName", CurrentDay.DayName) And New BinaryOperator("WorkingTable", CurrentDay.WorkingTable))
        CalendarTableCollectionSource.EndUpdateCriteria()
        For Each Day As CalendarTable In CalendarTableCollectionSource.List
            Day.StartTime = CurrentDay.StartTime
            Day.EndTime = CurrentDay.EndTime
            Day.Status = CurrentDay.Status
            Day.AutoBreak = CurrentDay.AutoBreak
            Day.BreakMinutes = CurrentDay.BreakMinutes
            Day.DeductBreakAfterNoOfHours = CurrentDay.DeductBreakAfterNoOfHours
        Next
        ObjectSpace.CommitChanges()
    End Sub

    Private Sub ReverseChangesOnTimeAttendance_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ReverseChangesOnTimeAttendance.Execute
        Dim CurrentDay As CalendarTable = CType(View.CurrentObject, CalendarTable)
        'get session of objectSpace
        Dim CurrentSession As DevExpress.Xpo.Session
        CurrentSession = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        'call stored procedures
        Try
            ' The date is passed as separate day, month and year values, followed by both Oids and
            ' the controller's ToString text.
            CurrentSession.ExecuteSproc("ReverseChangesOnTimeAttendanceSP", New OperandValue(CurrentDay.DateOfDay.Day), New OperandValue(CurrentDay.DateOfDay.Month), New OperandValue(CurrentDay.DateOfDay.Year), New OperandValue(CurrentDay.WorkingTable.Oid), New OperandValue(CurrentDay.Oid), New OperandValue(Me.ToString))
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "DayStatusChanged"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
    End Sub
End Class
