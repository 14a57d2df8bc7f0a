' Provides five actions for views of TimesEmployeeTable rows, each of which sets the current row's
' day status, vacation status and processed flag, then commits and refreshes. On activation the
' actions are locked unless one of the current user's roles is supervisor or administrative. Four
' actions write fixed status values directly. CreateAutomaticVacation first opens a modal popup in
' its own object space to pick a VacationType. The popup's OK handler then runs
' CreateAutoVacation, which either marks the day as a vacation already on record or calls the
' CreateAutoVacation stored procedure.
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp.Utils
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.SystemModule
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Security
Imports System.Runtime.CompilerServices
Imports FundAccountingSys.Module

Public Class ManageAbsenceDaysController
    Inherits ViewController

    ''' <summary>
    ''' Designer constructor: chains to the parameterless constructor so the actions exist before
    ''' the container takes ownership of this controller.
    ''' </summary>
    <DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows.Forms Class Composition Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows.Forms Class Composition Designer
    'It can be modified using the Windows.Forms Class Composition Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CreateAutomaticVacation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DeductFromSalary = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.InTask = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ExemptionActionDay = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelManegedDay = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'CreateAutomaticVacation
        '
        Me.CreateAutomaticVacation.Caption = "Create Automatic Vacation"
        Me.CreateAutomaticVacation.Category = "CreateAutomaticVacation"
        Me.CreateAutomaticVacation.ConfirmationMessage = "Are you sure?"
        Me.CreateAutomaticVacation.Id = "CreateAutomaticVacation"
        Me.CreateAutomaticVacation.ImageName = Nothing
        Me.CreateAutomaticVacation.Shortcut = Nothing
        Me.CreateAutomaticVacation.Tag = Nothing
        Me.CreateAutomaticVacation.TargetObjectsCriteria = Nothing
        Me.CreateAutomaticVacation.TargetObjectType = GetType(TimesEmployeeTable)
        Me.CreateAutomaticVacation.TargetViewId = Nothing
        Me.CreateAutomaticVacation.ToolTip = Nothing
        Me.CreateAutomaticVacation.TypeOfView = Nothing
        '
        'DeductFromSalary
        '
        Me.DeductFromSalary.Caption = "Deduct From Salary"
        Me.DeductFromSalary.Category = "DeductFromSalary"
        Me.DeductFromSalary.ConfirmationMessage = "Are you sure?"
        Me.DeductFromSalary.Id = "DeductFromSalary"
        Me.DeductFromSalary.ImageName = Nothing
        Me.DeductFromSalary.Shortcut = Nothing
        Me.DeductFromSalary.Tag = Nothing
        Me.DeductFromSalary.TargetObjectsCriteria = Nothing
        Me.DeductFromSalary.TargetObjectType = GetType(TimesEmployeeTable)
        Me.DeductFromSalary.TargetViewId = Nothing
        Me.DeductFromSalary.ToolTip = Nothing
        Me.DeductFromSalary.TypeOfView = Nothing
        '
        'InTask
        '
        Me.InTask.Caption = "In Task"
        Me.InTask.Category = "InTask"
        Me.InTask.ConfirmationMessage = "Are you sure?"
        Me.InTask.Id = "InTask"
        Me.InTask.ImageName = Nothing
        Me.InTask.Shortcut = Nothing
        Me.InTask.Tag = Nothing
        Me.InTask.TargetObjectsCriteria = Nothing
        Me.InTask.TargetObjectType = GetType(TimesEmployeeTable)
        Me.InTask.TargetViewId = Nothing
        Me.InTask.ToolTip = Nothing
        Me.InTask.TypeOfView = Nothing
        '
        'ExemptionActionDay
        '
        Me.ExemptionActionDay.Caption = "Exemption"
        Me.ExemptionActionDay.Category = "Exemption"
        Me.ExemptionActionDay.ConfirmationMessage = "Are you sure?"
        Me.ExemptionActionDay.Id = "ExemptionActionDay"
        Me.ExemptionActionDay.ImageName = Nothing
        Me.ExemptionActionDay.Shortcut = Nothing
        Me.ExemptionActionDay.Tag = Nothing
        Me.ExemptionActionDay.TargetObjectsCriteria = Nothing
        Me.ExemptionActionDay.TargetObjectType = GetType(TimesEmployeeTable)
        Me.ExemptionActionDay.TargetViewId = Nothing
        Me.ExemptionActionDay.ToolTip = Nothing
        Me.ExemptionActionDay.TypeOfView = Nothing
        '
        'CancelManegedDay
        '
        Me.CancelManegedDay.Caption = "Cancel Maneged Day"
        Me.CancelManegedDay.Category = "CancelManegedDay"
        Me.CancelManegedDay.ConfirmationMessage = "Are you sure?"
        Me.CancelManegedDay.Id = "CancelManegedDay"
        Me.CancelManegedDay.ImageName = Nothing
        Me.CancelManegedDay.Shortcut = Nothing
        Me.CancelManegedDay.Tag = Nothing
        Me.CancelManegedDay.TargetObjectsCriteria = Nothing
        Me.CancelManegedDay.TargetObjectType = GetType(TimesEmployeeTable)
        Me.CancelManegedDay.TargetViewId = Nothing
        Me.CancelManegedDay.ToolTip = Nothing
        Me.CancelManegedDay.TypeOfView = Nothing

    End Sub
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind each action's Execute event to its handler.
    ''' </summary>
    Friend WithEvents CreateAutomaticVacation As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents DeductFromSalary As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents InTask As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ExemptionActionDay As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CancelManegedDay As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' InitializeComponent must run first because RegisterActions reads the actions from
    ''' components; registering earlier would register none.
    ''' </summary>
    Sub New()
        InitializeComponent()

        RegisterActions(components)

    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        'here check if current user is allowed to Change absence day status if no deactive this actions
        If Me.Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If

    End Sub
    ''' <summary>
    ''' The five actions are first disabled under the "Status" key, then re-enabled under the
    ''' same key if any role is supervisor or administrative.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        ' Enabled is a keyed list that is true only when every key is true, so False under
        ' "Status" disables the action even if other keys are true.
        DeductFromSalary.Enabled.SetItemValue("Status", False)
        InTask.Enabled.SetItemValue("Status", False)
        CreateAutomaticVacation.Enabled.SetItemValue("Status", False)
        ExemptionActionDay.Enabled.SetItemValue("Status", False)
        CancelManegedDay.Enabled.SetItemValue("Status", False)
        ' For Each converts each role to ExtendedSecurityRole, so a role of another type throws
        ' here. The first matching role re-enables all five actions and ends the loop.
        For Each role As ExtendedSecurityRole In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor Or role.IsAdministrative Then
                DeductFromSalary.Enabled.SetItemValue("Status", True)
                InTask.Enabled.SetItemValue("Status", True)
                CreateAutomaticVacation.Enabled.SetItemValue("Status", True)
                ExemptionActionDay.Enabled.SetItemValue("Status", True)
                CancelManegedDay.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' The popup gets a new object space, so the VacationTypesPopup object is kept apart from this
    ''' view's ObjectSpace and its unsaved changes.
    ''' </summary>
    Private Sub CreateAutomaticVacation_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateAutomaticVacation.Execute
        Dim popupObjectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim vacationTypePopUp As VacationTypesPopup = popupObjectSpace.CreateObject(Of VacationTypesPopup)()

        Dim dv As DetailView = Application.CreateDetailView(popupObjectSpace, vacationTypePopUp)
        Dim svp As New ShowViewParameters(dv)
        svp.TargetWindow = TargetWindow.NewModalWindow
        svp.Context = TemplateContext.PopupWindow
        svp.Controllers.Add(Application.CreateController(Of DialogController)())

        Dim action_acceptAction As DevExpress.ExpressApp.Actions.SimpleAction = DirectCast(svp.Controllers(0).Actions("DialogOK"), SimpleAction)

        ' The lambda adapts the ActionBaseEventArgs signature. DirectCast requires the runtime
        ' args to be SimpleActionExecuteEventArgs, whose CurrentObject is the popup object.
        AddHandler svp.Controllers(0).Actions("DialogOK").ProcessCreatedView, Sub(a0 As Object, a1 As ActionBaseEventArgs) CreateAutomaticVacation_VacationType_Execute(a0, DirectCast(a1, DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs))

        ' The source is this controller's frame with no source action, and the popup opens as a
        ' new modal window.
        Dim ss2 As New ShowViewSource(Me.Frame, Nothing)
        Application.ShowViewStrategy.ShowView(svp, ss2)

        ' This commit and refresh act on this view's object space, not on the popup's.
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub
    Private Sub CreateAutomaticVacation_VacationType_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs)
        ' Passes the VacationType chosen in the popup. The TimesEmployeeTable row comes from this
        ' controller's own view instead.
        CreateAutoVacation(TryCast(e.CurrentObject, VacationTypesPopup).VacationType)
    End Sub
    Private Sub CreateAutoVacation(ByVal CurrentVacation As VacationType)
        ' Requires the view's current object to be a TimesEmployeeTable and the object space to be
        ' an XPObjectSpace, since both casts are DirectCast.
        Dim TimeEmployeeTable As TimesEmployeeTable = DirectCast(View.CurrentObject, TimesEmployeeTable)
        Dim CurrentSession As Session = DirectCast(Me.ObjectSpace, XPObjectSpace).Session

        ' Counts approved Vacation rows (HrOpinion = 1) of this row's employee whose range covers
        ' DateOfIn, or that lie within a range. That range uses the vacation type's start and end
        ' years with DateOfIn's month and day. Dates are built as unpadded year-month-day text, so
        ' day 5 of month 3 becomes '-3-5'.
        Dim Count As Short = CurrentSession.ExecuteScalar(" select COUNT(*)  " & _
                                     "from Vacation " & _
                                     "  where HrOpinion =  1  " & _
                                     "and (  " & _
                                     "(CONVERT(date,startdate) <= CONVERT(date,'" & TimeEmployeeTable.DateOfIn.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "') " & _
                                     " and CONVERT(date,EndDate) >= CONVERT(date,'" & TimeEmployeeTable.DateOfIn.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "')) " & _
                                     " or  " & _
                                     "(CONVERT(date,startdate) <= CONVERT(date,'" & TimeEmployeeTable.DateOfIn.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "') " & _
                                     " and CONVERT(date,EndDate) >= CONVERT(date,'" & TimeEmployeeTable.DateOfIn.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "')) " & _
                                     " or  " & _
                                     "(CONVERT(date,startdate) >= CONVERT(date,'" & CurrentVacation.StartDate.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "') " & _
                                     " and CONVERT(date,EndDate) <= CONVERT(date,'" & CurrentVacation.EndDate.Year.ToString & "-" & TimeEmployeeTable.DateOfIn.Month.ToString & "-" & TimeEmployeeTable.DateOfIn.Day.ToString & "')) " & _
                                     " ) " & _
                                     " and HrEmployee = '" & TimeEmployeeTable.HrEmployee.Oid.ToString & "' ")
        Me.ObjectSpace.CommitChanges()
        ' A matching approved vacation already exists, so the day is only marked as Vacation and
        ' no new record is created.
        If Count > 0 Then
            Me.ObjectSpace.CommitChanges()
            TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.Vacation
            TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.Vacation
            Me.ObjectSpace.CommitChanges()
        Else
            Me.ObjectSpace.CommitChanges()
            ' Only a day whose vacation status is still Nothing gets a new automatic vacation. Any
            ' other status leaves the row unchanged.
            If TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.Nothing Then
                Me.ObjectSpace.CommitChanges()
                ' The current user is loaded from the same session so that its Oid can be passed
                ' to the stored procedure.
                Dim SystemUser As SecuritySystemUser = CurrentSession.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                Me.ObjectSpace.CommitChanges()
                TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.Vacation
                TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.Vacation
                Me.ObjectSpace.CommitChanges()
                ' The statuses are committed before the procedure runs, which receives the row's
                ' Oid, the vacation type's Oid and the user's Oid, in that order.
                CurrentSession.ExecuteSproc("CreateAutoVacation", New OperandValue(TimeEmployeeTable.Oid), New OperandValue(CurrentVacation.Oid), New OperandValue(SystemUser.Oid))
                Me.ObjectSpace.CommitChanges()
            End If
        End If

        ' The final Refresh reloads objects from the database, so rows changed by the stored
        ' procedure show their new values.
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()

    End Sub
    ''' <summary>
    ''' Marks the day as deducted from salary and processed, with no check of its previous status.
    ''' </summary>
    Private Sub DeductFromSalary_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles DeductFromSalary.Execute
        Dim TimeEmployeeTable As TimesEmployeeTable = DirectCast(View.CurrentObject, TimesEmployeeTable)
        TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.Deducted
        TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.DeductionFromSalary
        TimeEmployeeTable.Processed = True

        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Same pattern as DeductFromSalary, with InTask for both statuses.
    ''' </summary>
    Private Sub InTask_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles InTask.Execute
        Dim TimeEmployeeTable As TimesEmployeeTable = DirectCast(View.CurrentObject, TimesEmployeeTable)
        TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.InTask
        TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.InTask
        TimeEmployeeTable.Processed = True

        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Same pattern, with Exemption for both statuses.
    ''' </summary>
    Private Sub ExemptionActionDay_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ExemptionActionDay.Execute
        Dim TimeEmployeeTable As TimesEmployeeTable = DirectCast(View.CurrentObject, TimesEmployeeTable)
        TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.Exemption
        TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.Exemption
        TimeEmployeeTable.Processed = True

        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the day to WorkingDay with vacation status Nothing and Processed False. This makes
    ''' it eligible again for CreateAutoVacation's stored-procedure branch.
    ''' </summary>
    Private Sub CancelManegedDay_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CancelManegedDay.Execute
        Dim TimeEmployeeTable As TimesEmployeeTable = DirectCast(View.CurrentObject, TimesEmployeeTable)
        TimeEmployeeTable.DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay
        TimeEmployeeTable.VacationStatus = TimesEmployeeTable.VacationStatusList.Nothing
        TimeEmployeeTable.Processed = False

        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub
End Class
