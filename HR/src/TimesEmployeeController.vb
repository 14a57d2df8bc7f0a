' Adds actions that import clock records, build employee time cards through stored procedures,
' filter time tables by date, back up the database and approve an end-of-service gratuity. A clock
' read starts with a modal popup that picks a DeviceManagement record. ReadClockData then does one
' of two things: it passes a chosen text file to readclockfromtext through the strFileName and
' CurrentDeviceManage fields, or it pulls logs over TCP/IP into a semicolon-separated file and
' re-parses that file using the device's field positions. Before insertion, each parsed record is
' checked by raw SQL against ClockData for a record of the same card inside the configured window.
' Outcomes are written as rows of ClockDataHasProblem.
Imports Microsoft.VisualBasic

Imports System
Imports System.Linq
Imports System.Text
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports System.Data
Imports System.Data.SqlClient
Imports FundAccountingSys.Module
Imports DevExpress.XtraEditors


''' <summary>
''' A ViewController with no target type of its own. Where each action shows up is limited by the
''' TargetObjectType, TypeOfView and nesting set on that action in InitializeComponent.
''' BackUpDataBase has no target object type at all.
''' </summary>
Public Class TimesEmployeeController
    Inherits ViewController

    'Required by the Controller Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Opens the device picker whose OK action triggers the actual read. It is disabled for users
    ''' who hold neither a supervisor nor an administrative role.
    ''' </summary>
    Friend WithEvents ReadClockDataListView As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Runs the time-card stored procedures for a picked device. It is gated by the same role check
    ''' as ReadClockDataListView.
    ''' </summary>
    Friend WithEvents CreateEmployeesTimesCard As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Filter button shown only on the root TimesEmployeeTableView detail view. It rewrites the
    ''' date criteria of that object's TimesEmployeeTables collection.
    ''' </summary>
    Friend WithEvents FilterTimesTable As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Starts a backup after the confirmation message set in InitializeComponent has been accepted.
    ''' It is also role-gated.
    ''' </summary>
    Friend WithEvents BackUpDataBase As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Marks an EndOfServiceGratuity as fixed. CheckPermissionForActions does not touch it, so it
    ''' keeps its default enabled state for every user.
    ''' </summary>
    Friend WithEvents ApproveEndOfService As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Same date filter as FilterTimesTable, for EditEmployeeTimesWork, with an optional employee
    ''' condition. It is also outside the role check.
    ''' </summary>
    Friend WithEvents FilterTimesTableForEdit As DevExpress.ExpressApp.Actions.SimpleAction

    Shared eview As DevExpress.ExpressApp.View
    Shared aSen As Object
    ''' <summary>
    ''' Path of the text file picked in ReadClockData. readclockfromtext reads it, so it must be
    ''' assigned before that call.
    ''' </summary>
    Dim strFileName As String
    ''' <summary>
    ''' Device whose TextFileType, positions, Delimiter, TextFileSetting and SerialNo
    ''' readclockfromtext uses. It is assigned together with strFileName.
    ''' </summary>
    Dim CurrentDeviceManage As DeviceManagement

    ''' <summary>
    ''' Designer constructor. It builds the controller through the parameterless constructor and
    ''' then registers it in the container, which from then on disposes it along with its other
    ''' components.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Disposes the designer container before the base ViewController cleanup. The container holds
    ''' the six actions, because each was constructed with it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' NOTE: The following procedure is required by the Controller Designer
    ' It can be modified using the Controller Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ReadClockDataListView = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateEmployeesTimesCard = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.FilterTimesTable = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BackUpDataBase = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ApproveEndOfService = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.FilterTimesTableForEdit = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ReadClockDataListView
        '
        Me.ReadClockDataListView.Caption = "Read Clock Data"
        Me.ReadClockDataListView.Category = "View"
        Me.ReadClockDataListView.ConfirmationMessage = Nothing
        Me.ReadClockDataListView.Id = "ReadClockDataListView"
        Me.ReadClockDataListView.ImageName = "ActionGroup_EasyTestRecorder"
        Me.ReadClockDataListView.Shortcut = Nothing
        Me.ReadClockDataListView.Tag = Nothing
        Me.ReadClockDataListView.TargetObjectsCriteria = Nothing
        Me.ReadClockDataListView.TargetObjectType = GetType(TimesEmployeeTableView)
        Me.ReadClockDataListView.TargetViewId = Nothing
        Me.ReadClockDataListView.ToolTip = Nothing
        Me.ReadClockDataListView.TypeOfView = Nothing
        '
        'CreateEmployeesTimesCard
        '
        Me.CreateEmployeesTimesCard.Caption = "Create Employees Times Card"
        Me.CreateEmployeesTimesCard.Category = "View"
        Me.CreateEmployeesTimesCard.ConfirmationMessage = Nothing
        Me.CreateEmployeesTimesCard.Id = "CreateEmployeesTimesCard"
        Me.CreateEmployeesTimesCard.ImageName = "BO_Transition"
        Me.CreateEmployeesTimesCard.Shortcut = Nothing
        Me.CreateEmployeesTimesCard.Tag = Nothing
        Me.CreateEmployeesTimesCard.TargetObjectsCriteria = Nothing
        Me.CreateEmployeesTimesCard.TargetObjectType = GetType(TimesEmployeeTableView)
        Me.CreateEmployeesTimesCard.TargetViewId = Nothing
        Me.CreateEmployeesTimesCard.ToolTip = Nothing
        Me.CreateEmployeesTimesCard.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'FilterTimesTable
        '
        Me.FilterTimesTable.Caption = "Filter"
        Me.FilterTimesTable.Category = "FilterTimesTable"
        Me.FilterTimesTable.ConfirmationMessage = Nothing
        Me.FilterTimesTable.Id = "FilterTimesTable"
        Me.FilterTimesTable.ImageName = Nothing
        Me.FilterTimesTable.Shortcut = Nothing
        Me.FilterTimesTable.Tag = Nothing
        Me.FilterTimesTable.TargetObjectsCriteria = Nothing
        Me.FilterTimesTable.TargetObjectType = GetType(TimesEmployeeTableView)
        Me.FilterTimesTable.TargetViewId = Nothing
        Me.FilterTimesTable.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.FilterTimesTable.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.FilterTimesTable.ToolTip = Nothing
        Me.FilterTimesTable.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'BackUpDataBase
        '
        Me.BackUpDataBase.Caption = "Back Up Data Base"
        Me.BackUpDataBase.Category = "View"
        Me.BackUpDataBase.ConfirmationMessage = "سيتم عمل نسخة احتياطية من قاعدة البيانات، هل أنت متأكد ؟"
        Me.BackUpDataBase.Id = "BackUpDataBase"
        Me.BackUpDataBase.ImageName = "Action_SaveScript"
        Me.BackUpDataBase.Shortcut = Nothing
        Me.BackUpDataBase.Tag = Nothing
        Me.BackUpDataBase.TargetObjectsCriteria = Nothing
        Me.BackUpDataBase.TargetViewId = Nothing
        Me.BackUpDataBase.ToolTip = Nothing
        Me.BackUpDataBase.TypeOfView = Nothing
        '
        'ApproveEndOfService
        '
        Me.ApproveEndOfService.Caption = "Approve End Of Service"
        Me.ApproveEndOfService.Category = "ApproveEndOfService"
        Me.ApproveEndOfService.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ApproveEndOfService.Id = "ApproveEndOfService"
        Me.ApproveEndOfService.ImageName = Nothing
        Me.ApproveEndOfService.Shortcut = Nothing
        Me.ApproveEndOfService.Tag = Nothing
        Me.ApproveEndOfService.TargetObjectsCriteria = Nothing
        Me.ApproveEndOfService.TargetObjectType = GetType(EndOfServiceGratuity)
        Me.ApproveEndOfService.TargetViewId = Nothing
        Me.ApproveEndOfService.ToolTip = Nothing
        Me.ApproveEndOfService.TypeOfView = Nothing
        '
        'FilterTimesTableForEdit
        '
        Me.FilterTimesTableForEdit.Caption = "Filter"
        Me.FilterTimesTableForEdit.Category = "FilterTimesTableForEdit"
        Me.FilterTimesTableForEdit.ConfirmationMessage = Nothing
        Me.FilterTimesTableForEdit.Id = "FilterTimesTableForEdit"
        Me.FilterTimesTableForEdit.ImageName = Nothing
        Me.FilterTimesTableForEdit.Shortcut = Nothing
        Me.FilterTimesTableForEdit.Tag = Nothing
        Me.FilterTimesTableForEdit.TargetObjectsCriteria = Nothing
        Me.FilterTimesTableForEdit.TargetObjectType = GetType(EditEmployeeTimesWork)
        Me.FilterTimesTableForEdit.TargetViewId = Nothing
        Me.FilterTimesTableForEdit.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.FilterTimesTableForEdit.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.FilterTimesTableForEdit.ToolTip = Nothing
        Me.FilterTimesTableForEdit.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first: it creates components and the actions inside it.
    ''' RegisterActions then hands those actions to the controller so the framework can show them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' When the application runs on the in-memory XPO data store, the role check is skipped and
        ' every action keeps its default enabled state. The test is an exact string comparison, so
        ' a connection string with any extra part counts as a real database and gets the check.
        If (Not Application.ConnectionString = "XpoProvider=InMemoryDataStoreProvider;") Then
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' Disables the four role-gated actions first. If any role of the current user is a supervisor
    ''' or administrative role, all four are enabled again; otherwise they stay disabled for the
    ''' rest of this activation.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        ' Enabled is a keyed list of boolean reasons, and the action is enabled only while every
        ' entry is true. Writing False and later True under the same Status key lets the loop
        ' below undo this without touching reasons set elsewhere.
        ReadClockDataListView.Enabled.SetItemValue("Status", False)
        CreateEmployeesTimesCard.Enabled.SetItemValue("Status", False)
        FilterTimesTable.Enabled.SetItemValue("Status", False)
        BackUpDataBase.Enabled.SetItemValue("Status", False)

        ' The typed loop variable casts every role to ExtendedSecurityRole. A role of any other
        ' type therefore raises InvalidCastException here instead of being skipped.
        For Each hUser As FundAccountingSys.Module.ExtendedSecurityRole In DevExpress.ExpressApp.SecuritySystem.CurrentUser.Roles
            ' Or evaluates both flags, and either one is enough. The loop exits after the first
            ' matching role because the outcome cannot change after that.
            If hUser.IsSupervisor Or hUser.IsAdministrative Then
                ReadClockDataListView.Enabled.SetItemValue("Status", True)
                CreateEmployeesTimesCard.Enabled.SetItemValue("Status", True)
                FilterTimesTable.Enabled.SetItemValue("Status", True)
                BackUpDataBase.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()

    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Opens a modal popup on a fresh object space holding a new DeviceManegmentPopup object. The
    ''' user's choice of device and clear flag never enters this view's object space, and nothing is
    ''' read until the popup's OK action calls ShowDevices_Execute.
    ''' </summary>
    Private Sub ReadClockDataListView_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ReadClockDataListView.Execute
        ' A separate object space keeps the unsaved popup object apart from the time table being
        ' edited. This code never commits it.
        Dim SelectionPopup As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim SelectionScreen As DeviceManegmentPopup = SelectionPopup.CreateObject(Of DeviceManegmentPopup)()

        Dim dv As DetailView = Application.CreateDetailView(SelectionPopup, SelectionScreen)

        Dim ShowViewParameters As New ShowViewParameters(dv)
        ' Modal: the user must confirm or cancel the device choice before returning to the calling
        ' window.
        ShowViewParameters.TargetWindow = TargetWindow.NewModalWindow
        ShowViewParameters.Context = TemplateContext.PopupWindow
        ' The DialogController supplies the OK and Cancel actions. Because it is the only
        ' controller added, it is the one found at index 0 below.
        ShowViewParameters.Controllers.Add(Application.CreateController(Of DialogController))

        Dim A As SimpleAction = ShowViewParameters.Controllers(0).Actions("DialogOK")
        ' The handler is attached to DialogOK only, so closing the popup with Cancel starts no
        ' read.
        AddHandler ShowViewParameters.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowDevices_Execute

        ' The current frame is the source, so the popup opens over this window.
        Dim Source As New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(ShowViewParameters, Source)
    End Sub

    ''' <summary>
    ''' Passes the picked DeviceManagement and the ClearClockData flag from the popup object.
    ''' TryCast yields Nothing for any other object type, and the member access then throws
    ''' NullReferenceException.
    ''' </summary>
    Private Sub ShowDevices_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        ReadClockData((TryCast(e.CurrentObject, DeviceManegmentPopup)).DeviceManagement, (TryCast(e.CurrentObject, DeviceManegmentPopup)).ClearClockData)
    End Sub

    ''' <summary>
    ''' Chooses one of five paths from the device's ConnectionType and Model: a text file, or a
    ''' TCP/IP pull from one of four models. Any other combination matches no branch and the method
    ''' does nothing. The four network paths share one shape: connect, disable the device, copy its
    ''' log into a local CSV, re-enable it, then parse that CSV line by line into ClockData.
    ''' </summary>
    Private Sub ReadClockData(ByVal CurrentDevice As DeviceManagement, ByVal ClearClockDataPopup As Boolean)
        ' Every raw SQL statement below runs through the XPO session of this view's object space.
        ' The cast throws if that object space is not an XPObjectSpace.
        Dim Session As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        ' Text-file devices skip the network entirely. The path and device are stored in fields
        ' because readclockfromtext takes no arguments.
        If (CurrentDevice.ConnectionType = DeviceManagement.ConnectionTypeList.TextFile) Then
            ' RestoreDirectory puts the process's current directory back after the dialog closes.
            ' Browsing therefore does not move the relative NewFolderForClock folder that the
            ' network reads use.
            Dim OpenFileDialog1 As New OpenFileDialog()
            OpenFileDialog1.Title = "Open File Dialog"
            OpenFileDialog1.InitialDirectory = "C:\"
            ' Both filter entries match every file. FilterIndex 2 selects the second entry, so the
            ' dialog opens showing all files.
            OpenFileDialog1.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            OpenFileDialog1.FilterIndex = 2
            OpenFileDialog1.RestoreDirectory = True

            ' Cancelling the dialog leaves both fields as they were and reads nothing.
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
                strFileName = OpenFileDialog1.FileName
                CurrentDeviceManage = CurrentDevice
                readclockfromtext()
            End If
        ElseIf (CurrentDevice.Model = DeviceManagement.ModelList.ZK And CurrentDevice.ConnectionType = DeviceManagement.ConnectionTypeList.IP) Then

            ' Borderless, top-most, 300 by 25 pixel window that only hosts the progress bar. It is
            ' shown modeless, so this method keeps running on the UI thread while the window is
            ' visible.
            Dim Progress As New Form
            Progress.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Progress.Size = New Size(300, 25)
            Progress.ShowInTaskbar = False
            Progress.StartPosition = FormStartPosition.CenterScreen
            Progress.TopMost = True

            ' Docked to fill the form, so the bar makes up the whole window.
            Dim ProgressBar1 As New DevExpress.XtraEditors.ProgressBarControl
            Progress.Controls.Add(ProgressBar1)
            ProgressBar1.Dock = DockStyle.Fill
            Progress.Show()

            ProgressBar1.Properties.ShowTitle = True
            ProgressBar1.Properties.Appearance.Options.UseFont = True
            ProgressBar1.Properties.Step = 1
            ProgressBar1.Properties.PercentView = False
            ' Maximum 10 with Step 1. The full success path of this branch calls PerformStep
            ' exactly ten times, which fills the bar; failure paths skip some steps and close the
            ' window partly filled.
            ProgressBar1.Properties.Maximum = 10
            ProgressBar1.Properties.Minimum = 0
            ProgressBar1.Properties.Appearance.Options.UseTextOptions = True
            ProgressBar1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

            ' A new SDK object is created for each read and disconnected at the end of this
            ' branch, so no connection outlives the call.
            Dim axCZKEM1 As New zkemkeeper.CZKEM
            Dim bIsConnected As Boolean = False
            ' Called before Connect_Net as a reset; its result is ignored.
            axCZKEM1.Disconnect()
            ' Each Sleep(500) blocks the UI thread for half a second. Update repaints the bar
            ' directly because no window messages are processed while this method runs. Ten steps
            ' add about five seconds to a full read.
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' Port goes through Convert.ToInt32, so a non-numeric value throws here. No Try in
            ' this branch catches it, and the progress window stays open.
            bIsConnected = axCZKEM1.Connect_Net(CurrentDevice.IP, System.Convert.ToInt32(CurrentDevice.Port))
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' A failed connection falls through to the ErrorInDeviceConnection message and log row
            ' at the end of this If.
            If (bIsConnected) Then
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                ' The folder name is relative, so the folder is created under the process's
                ' current directory.
                Dim FolderName As String = "NewFolderForClock"
                ' Declared locally, so the strFileName field that readclockfromtext reads is left
                ' unchanged. The time parts are not zero-padded: hour 9, minute 5, second 3 and
                ' millisecond 7 append 9537 to the name.
                Dim strFileName As String = FolderName & "\Clock" & System.DateTime.Now.Year & System.DateTime.Now.Month & System.DateTime.Now.Day & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & System.DateTime.Now.Millisecond & ".csv"
                ' DeviceNo doubles as the SDK machine number for every terminal call below.
                Dim idwMachineNumber As Integer = CurrentDevice.DeviceNo
                If Not System.IO.Directory.Exists(FolderName) Then
                    System.IO.Directory.CreateDirectory(FolderName)
                End If

                ' Opening the writer creates or truncates the file, so the existence check below
                ' passes once this line has succeeded.
                Dim myWriter As StreamWriter = New StreamWriter(strFileName)
                Dim strFileName1 As String = strFileName
                If System.IO.File.Exists(strFileName1) Then
                    Dim nSucceeded As Integer = 0
                    Dim nOldSucceeded As Integer = 0
                    Dim nTotalSucceeded As Integer = 0
                    Dim sdwEnrollNumber$ = ""
                    Dim nCount As Integer = 0
                    Dim MySplitString As String = ";"
                    Dim idwVerifyMode As Integer
                    Dim idwInOutMode As Integer
                    Dim idwYear As Integer
                    Dim idwMonth As Integer
                    Dim idwDay As Integer
                    Dim idwHour As Integer
                    Dim idwMinute As Integer
                    Dim idwSecond As Integer
                    Dim idwWorkcode As Integer
                    Dim idErrorCode As Integer
                    ' The terminal is disabled while its log is read. EnableDevice(True) after the
                    ' If/Else re-enables it on both the read path and the failed-read path.
                    axCZKEM1.EnableDevice(idwMachineNumber, False)
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    ' ReadGeneralLogData loads the terminal log into the SDK. The loop below then
                    ' pulls the records one at a time.
                    If (axCZKEM1.ReadGeneralLogData(idwMachineNumber)) Then
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                        ' Each call fills the ByRef variables with the next record and returns
                        ' False when none is left, which ends the loop.
                        While (axCZKEM1.SSR_GetGeneralLogData(idwMachineNumber, sdwEnrollNumber, idwVerifyMode, idwInOutMode, idwYear, idwMonth, idwDay, idwHour, idwMinute, idwSecond, idwWorkcode))
                            ' Records dated before the hard-coded year floor are never written to
                            ' the file, so they never reach the database.
                            If (idwYear >= 2014) Then
                                nCount = nCount + 1
                                ' Each output line holds four fields, each followed by a
                                ' semicolon: the card number left-padded to nine digits, the
                                ' in/out mode, a yyyy-MM-dd HH:mm:ss timestamp and the two-digit
                                ' device number. Enroll number 123 becomes 000000123. With a
                                ' one-digit mode the year then starts at index 12 and the hour at
                                ' 23, and the device's position fields must point into this
                                ' layout.
                                myWriter.Write(sdwEnrollNumber.PadLeft(9, "0"c) + MySplitString)
                                myWriter.Write(idwInOutMode.ToString() + MySplitString)
                                myWriter.Write(idwYear.ToString() + "-" + idwMonth.ToString("00") + "-" + idwDay.ToString("00") + " " + idwHour.ToString("00") + ":" + idwMinute.ToString("00") + ":" + idwSecond.ToString("00") + MySplitString)
                                myWriter.Write(CurrentDevice.DeviceNo.ToString("00") + MySplitString)
                                myWriter.WriteLine("")
                            End If
                        End While
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                        ' The terminal log is cleared only when the popup's flag is set, and only
                        ' after every record is already in the local file. RefreshData runs only
                        ' if ClearGLog reports success.
                        If (ClearClockDataPopup = True) Then
                            If (axCZKEM1.ClearGLog(idwMachineNumber)) Then
                                axCZKEM1.RefreshData(idwMachineNumber)       'the data in the device should be refreshed
                            End If
                        End If
                    Else
                        ' GetLastError fills idErrorCode ByRef. A non-zero code shows
                        ' ReadingDataFromTerminalFailed, and zero shows NoDataFromTerminalReturns;
                        ' both write the same log text.
                        axCZKEM1.GetLastError(idErrorCode)

                        If 0 <> idErrorCode Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadingDataFromTerminalFailed"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadingDataFromTerminalFailed','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "NoDataFromTerminalReturns"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadingDataFromTerminalFailed','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End If
                    End If
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    axCZKEM1.EnableDevice(idwMachineNumber, True)
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    ' The writer must be closed before ReadAllLines so that buffered records are
                    ' flushed to disk and the file is released for reading.
                    myWriter.Close()

                    Dim filePath = strFileName1

                    ' The whole file is read back at once. After a failed terminal read nothing
                    ' was written, so the array is empty and the loop does nothing.
                    Dim Lines As String() = System.IO.File.ReadAllLines(filePath)

                    Dim count As Integer = 0
                    Dim Line As String
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    ' Every line is parsed inside its own Try, so one bad line becomes a
                    ' ClockDataHasProblem row and the remaining lines still import.
                    For Each Line In Lines

                        Try

                            ' The GeneralSetting row with SerialNo 1 is fetched again for every
                            ' line. If no such row exists, the year test throws
                            ' NullReferenceException and the line is logged as a problem.
                            Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                            ' Year window, inclusive at both ends. A line whose year is one below
                            ' MinimumYear or one above MaximumYear is skipped silently, without a
                            ' log row.
                            If CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) >= ObjGeneralSetting.MinimumYear And CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) <= ObjGeneralSetting.MaximumYear Then

                                Dim DateFullActionCurrent As String = ""
                                ' Rebuilds a yyyy-MM-dd HH:mm:ss text from the device's position
                                ' and length fields. This is the literal format that the SQL below
                                ' expects after SET DATEFORMAT ymd.
                                DateFullActionCurrent = Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength) + "-" + Line.Substring(CurrentDevice.MonthPosition, CurrentDevice.MonthLength) + "-" + Line.Substring(CurrentDevice.DayPosition, CurrentDevice.DayLength) + " " + Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                ' The DateTime conversion validates the pieces. An impossible
                                ' month or day throws, and the line is logged instead of inserted.
                                Dim DateOfClock As DateTime = CType(DateFullActionCurrent, DateTime)
                                Dim ActionTime As String = Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                ' Implicit string-to-Integer conversion. A non-numeric slice
                                ' throws InvalidCastException and sends the line to the Catch.
                                Dim ActionTypeCurrent As Integer = Line.Substring(CurrentDevice.ActionPosition, CurrentDevice.ActionLength)
                                ' Leading zeros from the nine-digit padding drop out in the
                                ' conversion, so 000000123 is stored as card 123.
                                Dim EmployeeCardNo As Integer = Line.Substring(CurrentDevice.EmployeeCardNoPosition, CurrentDevice.EmployeeCardNoLength)
                                Dim DeviceNo As Integer = Line.Substring(CurrentDevice.DeviceNoPosition, CurrentDevice.DeviceNoLength)
                                ' TimeSpan.Parse of the HH:mm:ss text gives the time of day in
                                ' seconds, so 08:15:30 is stored as ActionTime 29730.
                                Dim TimeSpanInSeconds As TimeSpan = TimeSpan.Parse(ActionTime)
                                ' Makes SQL Server read the yyyy-MM-dd literals below as
                                ' year-month-day regardless of the login's language. It is sent
                                ' again before each line's queries.
                                Session.ExecuteNonQuery("SET DATEFORMAT ymd")
                                ' Counts ClockData rows for the same card whose ActionDate lies
                                ' within PeriodInClockToAvoid minutes on either side (1 minute
                                ' when that setting is null), or falls in the same minute once
                                ' seconds are dropped. With the setting at 2, a stored 08:00:30
                                ' record blocks a new 08:01:45 one, because 75 seconds is within
                                ' 120.
                                Dim CheckForRepected = " select  count(*) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
                                "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
                                " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
                                " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                                ' The scalar result is converted implicitly to Integer. Zero means
                                ' no nearby record exists for this card.
                                Dim Processed As Integer = Session.ExecuteScalar(CheckForRepected)
                                ' Only records with no nearby match are inserted. A record already
                                ' stored for the same card at the same time is counted and
                                ' skipped, so reading the same file again does not insert it
                                ' twice.
                                If Processed = 0 Then
                                    ' SerialNo is computed inside the INSERT as the current
                                    ' maximum plus one, which is 1 on an empty table. Processed
                                    ' starts at 0 for every new row.
                                    Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed]) VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                                    Session.ExecuteNonQuery(structUpdate)
                                    nSucceeded = nSucceeded + 1
                                    nTotalSucceeded = nTotalSucceeded + 1
                                Else
                                    nOldSucceeded = nOldSucceeded + 1
                                    nTotalSucceeded = nTotalSucceeded + 1
                                End If
                            End If
                        Catch ex As Exception
                            ' Quotes in the exception message are doubled so the text stays a
                            ' single SQL string literal.
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End Try

                    Next Line
                    ' Reached after the loop whatever happened to individual lines. Per-line
                    ' failures show up only as ClockDataHasProblem rows.
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
                    ' Summary row for this read, with TransactionStatus 1 and the device's
                    ' SerialNo as ClockId.
                    Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'success','" + CurrentDevice.SerialNo.ToString() + "',1,GETDATE())"
                    Session.ExecuteNonQuery(strLog1)
                Else
                    ' Reached only if the CSV file is missing right after the writer opened it.
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CantSaveClockFile"))
                    Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'CantSaveClockFile','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                    Session.ExecuteNonQuery(strLog)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorInDeviceConnection"))
                ' Connection failures are logged with status 0 and the device's SerialNo as
                ' ClockId.
                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorInDeviceConnection','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                Session.ExecuteNonQuery(strLog)
            End If
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' Runs after both the connected path and the failed-connection path, unless something
            ' above threw.
            axCZKEM1.Disconnect()
            ' The progress window is closed and disposed only here, at the end of the branch.
            Progress.Close()
            Progress.Dispose()
        ElseIf (CurrentDevice.Model = DeviceManagement.ModelList.ZK_360 And CurrentDevice.ConnectionType = DeviceManagement.ConnectionTypeList.IP) Then

            Dim Progress As New Form
            Progress.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Progress.Size = New Size(300, 25)
            Progress.ShowInTaskbar = False
            Progress.StartPosition = FormStartPosition.CenterScreen
            Progress.TopMost = True

            Dim ProgressBar1 As New DevExpress.XtraEditors.ProgressBarControl
            Progress.Controls.Add(ProgressBar1)
            ProgressBar1.Dock = DockStyle.Fill
            Progress.Show()

            ProgressBar1.Properties.ShowTitle = True
            ProgressBar1.Properties.Appearance.Options.UseFont = True
            ProgressBar1.Properties.Step = 1
            ProgressBar1.Properties.PercentView = False
            ProgressBar1.Properties.Maximum = 10
            ProgressBar1.Properties.Minimum = 0
            ProgressBar1.Properties.Appearance.Options.UseTextOptions = True
            ProgressBar1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

            Dim axCZKEM1 As New zkemkeeper.CZKEM
            Dim bIsConnected As Boolean = False
            axCZKEM1.Disconnect()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            bIsConnected = axCZKEM1.Connect_Net(CurrentDevice.IP, System.Convert.ToInt32(CurrentDevice.Port))
            If (bIsConnected) Then
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim FolderName As String = "NewFolderForClock"
                ' Same timestamped naming as the ZK branch, and again local to this block, so the
                ' field of the same name is unaffected.
                Dim strFileName As String = FolderName & "\Clock" & System.DateTime.Now.Year & System.DateTime.Now.Month & System.DateTime.Now.Day & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & System.DateTime.Now.Millisecond & ".csv"
                Dim idwMachineNumber As Integer = CurrentDevice.DeviceNo
                If Not System.IO.Directory.Exists(FolderName) Then
                    System.IO.Directory.CreateDirectory(FolderName)
                End If
                Dim myWriter As StreamWriter = New StreamWriter(strFileName)
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim strFileName1 As String = strFileName
                If System.IO.File.Exists(strFileName1) Then
                    Dim nSucceeded As Integer = 0
                    Dim nOldSucceeded As Integer = 0
                    Dim nTotalSucceeded As Integer = 0
                    Dim sdwEnrollNumber$ = ""
                    Dim nCount As Integer = 0
                    Dim MySplitString As String = ";"
                    Dim iMachineNumber As Integer
                    Dim idwTMachineNumber As Integer
                    Dim idwEnrollNumber As Integer
                    Dim idwEMachineNumber As Integer
                    Dim idwVerifyMode As Integer
                    Dim idwInOutMode As Integer
                    Dim idwYear As Integer
                    Dim idwMonth As Integer
                    Dim idwDay As Integer
                    Dim idwHour As Integer
                    Dim idwMinute As Integer
                    Dim idwSecond As Integer
                    Dim idErrorCode As Integer
                    ' No progress step follows the disable call here. The extra step sits right
                    ' after the writer opens instead, which keeps the total at ten.
                    axCZKEM1.EnableDevice(idwMachineNumber, False)
                    If (axCZKEM1.ReadGeneralLogData(idwMachineNumber)) Then
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()

                        ' Records are written without a year filter. The enroll number arrives as
                        ' an Integer and is formatted to nine digits. idwSecond is not among the
                        ' arguments, so it stays 0 and every written time ends in :00.
                        While (axCZKEM1.GetAllGLogData(iMachineNumber, idwTMachineNumber, idwEnrollNumber, idwEMachineNumber, idwVerifyMode, idwInOutMode, idwYear, idwMonth, idwDay, idwHour, idwMinute))
                            nCount = nCount + 1
                            myWriter.Write(idwEnrollNumber.ToString("000000000") + MySplitString)
                            myWriter.Write(idwInOutMode.ToString() + MySplitString)
                            myWriter.Write(idwYear.ToString() + "-" + idwMonth.ToString("00") + "-" + idwDay.ToString("00") + " " + idwHour.ToString("00") + ":" + idwMinute.ToString("00") + ":" + idwSecond.ToString("00") + MySplitString)
                            myWriter.Write(CurrentDevice.DeviceNo.ToString("00") + MySplitString)
                            myWriter.WriteLine("")
                        End While
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                        If (ClearClockDataPopup = True) Then
                            If (axCZKEM1.ClearGLog(idwMachineNumber)) Then
                                axCZKEM1.RefreshData(idwMachineNumber)       'the data in the device should be refreshed
                            End If
                        End If
                    Else
                        ' Here a non-zero error code shows NoDataFromTerminalReturns and zero
                        ' shows ErrorContactSystemAdmin, each with its own log text.
                        axCZKEM1.GetLastError(idErrorCode)
                        If 0 <> idErrorCode Then
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "NoDataFromTerminalReturns"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'NoDataFromTerminalReturns','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorContactSystemAdmin1','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End If
                    End If
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    axCZKEM1.EnableDevice(idwMachineNumber, True)
                    ' The writer is closed after the device is re-enabled, and still before
                    ' ReadAllLines, which needs the data flushed.
                    myWriter.Close()
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Dim filePath = strFileName1

                    Dim Lines As String() = System.IO.File.ReadAllLines(filePath)

                    Dim count As Integer = 0
                    Dim Line As String
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    For Each Line In Lines

                        Try
                            Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                            If CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) >= ObjGeneralSetting.MinimumYear And CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) <= ObjGeneralSetting.MaximumYear Then

                                Dim DateFullActionCurrent As String = ""
                                DateFullActionCurrent = Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength) + "-" + Line.Substring(CurrentDevice.MonthPosition, CurrentDevice.MonthLength) + "-" + Line.Substring(CurrentDevice.DayPosition, CurrentDevice.DayLength) + " " + Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                Dim DateOfClock As DateTime = CType(DateFullActionCurrent, DateTime)
                                Dim ActionTime As String = Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                Dim ActionTypeCurrent As Integer = Line.Substring(CurrentDevice.ActionPosition, CurrentDevice.ActionLength)
                                Dim EmployeeCardNo As Integer = Line.Substring(CurrentDevice.EmployeeCardNoPosition, CurrentDevice.EmployeeCardNoLength)
                                Dim DeviceNo As Integer = Line.Substring(CurrentDevice.DeviceNoPosition, CurrentDevice.DeviceNoLength)
                                Dim TimeSpanInSeconds As TimeSpan = TimeSpan.Parse(ActionTime)
                                Session.ExecuteNonQuery("SET DATEFORMAT ymd")
                                Dim CheckForRepected = " select count( *) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
                                "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
                                " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
                                " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                                Dim Processed As Integer = Session.ExecuteScalar(CheckForRepected)
                                If Processed = 0 Then
                                    Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed]) VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                                    Session.ExecuteNonQuery(structUpdate)
                                    nSucceeded = nSucceeded + 1
                                    nTotalSucceeded = nTotalSucceeded + 1
                                Else
                                    nOldSucceeded = nOldSucceeded + 1
                                    nTotalSucceeded = nTotalSucceeded + 1
                                End If
                            End If
                        Catch ex As Exception
                            ' This branch logs the raw line, with quotes doubled, instead of the
                            ' exception message, so the failing record itself can be found in
                            ' ClockDataHasProblem.
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + Line.Replace("'", "''") + "','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End Try

                    Next Line
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
                    ' The summary row uses the message key as its text and status 1.
                    Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadClockDataSuccessfully','" + CurrentDevice.SerialNo.ToString() + "',1,GETDATE())"
                    Session.ExecuteNonQuery(strLog1)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CantSaveClockFile"))
                    Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'CantSaveClockFile','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                    Session.ExecuteNonQuery(strLog)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorInDeviceConnection"))
                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorInDeviceConnection','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                Session.ExecuteNonQuery(strLog)
            End If
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            axCZKEM1.Disconnect()
            Progress.Close()
            Progress.Dispose()
        ElseIf (CurrentDevice.Model = DeviceManagement.ModelList.FingerTick And CurrentDevice.ConnectionType = DeviceManagement.ConnectionTypeList.IP) Then
            Dim Progress As New Form
            Progress.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Progress.Size = New Size(300, 25)
            Progress.ShowInTaskbar = False
            Progress.StartPosition = FormStartPosition.CenterScreen
            Progress.TopMost = True

            Dim ProgressBar1 As New DevExpress.XtraEditors.ProgressBarControl
            Progress.Controls.Add(ProgressBar1)
            ProgressBar1.Dock = DockStyle.Fill
            Progress.Show()

            ProgressBar1.Properties.ShowTitle = True
            ProgressBar1.Properties.Appearance.Options.UseFont = True
            ProgressBar1.Properties.Step = 1
            ProgressBar1.Properties.PercentView = False
            ProgressBar1.Properties.Maximum = 10
            ProgressBar1.Properties.Minimum = 0
            ProgressBar1.Properties.Appearance.Options.UseTextOptions = True
            ProgressBar1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Dim ConnectionInfo As String = ""
            Dim axCZKEM1 As New BioBridgeSDKLib.BioBridgeSDK
            ' ConnectionInfo is passed as an empty string and the port as stored. Any non-zero
            ' result goes to the ErrorInDeviceConnection message at the end of this If.
            If (axCZKEM1.Connect_TCPIP(ConnectionInfo, 1, CurrentDevice.IP, CurrentDevice.Port, 0) = 0) Then
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim FolderName As String = "NewFolderForClock"
                Dim strFileName As String = FolderName & "\Clock" & System.DateTime.Now.Year & System.DateTime.Now.Month & System.DateTime.Now.Day & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & System.DateTime.Now.Millisecond & ".csv"
                Dim idwMachineNumber As Integer = CurrentDevice.DeviceNo
                If Not System.IO.Directory.Exists(FolderName) Then
                    System.IO.Directory.CreateDirectory(FolderName)
                End If
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim myWriter As StreamWriter = New StreamWriter(strFileName)
                Dim strFileName1 As String = strFileName
                If System.IO.File.Exists(strFileName1) Then
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Dim idwTMachineNumber As Integer
                    Dim idwLogCount As Integer
                    Dim idwInOutMode As Integer
                    Dim idwYear As Integer
                    Dim idwMonth As Integer
                    Dim idwDay As Integer
                    Dim idwHour As Integer
                    Dim idwMinute As Integer
                    Dim idwSecond As Integer
                    Dim idwVerifyMode As Integer
                    Dim idwWorkcode As Integer
                    Dim nSucceeded As Integer = 0
                    Dim nOldSucceeded As Integer = 0
                    Dim nTotalSucceeded As Integer = 0
                    Dim nCount As Integer = 0
                    Dim MySplitString As String = ";"
                    ' The device is disabled for the read. The Try below re-enables it in Finally
                    ' even if an SDK call throws.
                    axCZKEM1.DisableDevice()
                    Try
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                        ' ReadGeneralLog fills idwLogCount ByRef. The loop below does not use that
                        ' count; it stops at the first non-zero return from GetGeneralLog.
                        If (axCZKEM1.ReadGeneralLog(idwLogCount) = 0) Then
                            System.Threading.Thread.Sleep(500)
                            ProgressBar1.PerformStep()
                            ProgressBar1.Update()
                            ' While GetGeneralLog returns 0 it has filled the ByRef values in the
                            ' order machine number, date and time parts, in/out mode, verify mode
                            ' and work code.
                            While (axCZKEM1.GetGeneralLog(idwTMachineNumber, idwYear, idwMonth, idwDay, idwHour, idwMinute, idwSecond, idwInOutMode, idwVerifyMode, idwWorkcode) = 0)
                                If (idwYear >= 2014) Then
                                    nCount = nCount + 1
                                    ' Column layout matches the ZK output, but the first column
                                    ' takes idwTMachineNumber and the second idwVerifyMode. The
                                    ' device's position fields therefore read those two values as
                                    ' card number and action type.
                                    myWriter.Write(idwTMachineNumber.ToString("000000000") + MySplitString)
                                    myWriter.Write(idwVerifyMode.ToString() + MySplitString)
                                    myWriter.Write(idwYear.ToString() + "-" + idwMonth.ToString("00") + "-" + idwDay.ToString("00") + " " + idwHour.ToString("00") + ":" + idwMinute.ToString("00") + ":" + idwSecond.ToString("00") + MySplitString)
                                    myWriter.Write(CurrentDevice.DeviceNo.ToString("00") + MySplitString)
                                    myWriter.WriteLine("")
                                End If
                            End While
                            System.Threading.Thread.Sleep(500)
                            ProgressBar1.PerformStep()
                            ProgressBar1.Update()
                            If (ClearClockDataPopup = True) Then
                                ' DeleteGeneralLog runs only after every record has been written,
                                ' and its return value is not checked.
                                axCZKEM1.DeleteGeneralLog()
                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadingDataFromTerminalFailed"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadingDataFromTerminalFailed','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End If
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                    Catch ex As Exception
                        ' SDK exceptions show their raw message and are logged with it. The import
                        ' below still runs on whatever was written before the failure.
                        DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
                        Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog)
                    Finally
                        ' Finally re-enables the terminal on every path out of the Try, including
                        ' after an exception.
                        axCZKEM1.EnableDevice()
                    End Try
                    axCZKEM1.EnableDevice()
                    ' Closing flushes the records written so far, including a partial set left by
                    ' an exception.
                    myWriter.Close()
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Dim filePath = strFileName1
                    Dim Lines As String() = System.IO.File.ReadAllLines(filePath)
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    ' The outer Try catches anything that escapes the per-line handler, such as a
                    ' failure while writing a problem row, and reports ProblemInSaveData.
                    Try
                        Dim count As Integer = 0
                        Dim Line As String
                        For Each Line In Lines
                            Try
                                Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                                If CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) >= ObjGeneralSetting.MinimumYear And CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) <= ObjGeneralSetting.MaximumYear Then
                                    Dim DateFullActionCurrent As String = ""
                                    DateFullActionCurrent = Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength) + "-" + Line.Substring(CurrentDevice.MonthPosition, CurrentDevice.MonthLength) + "-" + Line.Substring(CurrentDevice.DayPosition, CurrentDevice.DayLength) + " " + Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                    Dim DateOfClock As DateTime = CType(DateFullActionCurrent, DateTime)
                                    Dim ActionTime As String = Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                    Dim ActionTypeCurrent As Integer = Line.Substring(CurrentDevice.ActionPosition, CurrentDevice.ActionLength)
                                    Dim EmployeeCardNo As Integer = Line.Substring(CurrentDevice.EmployeeCardNoPosition, CurrentDevice.EmployeeCardNoLength)
                                    Dim DeviceNo As Integer = Line.Substring(CurrentDevice.DeviceNoPosition, CurrentDevice.DeviceNoLength)
                                    Dim TimeSpanInSeconds As TimeSpan = TimeSpan.Parse(ActionTime)
                                    Session.ExecuteNonQuery("SET DATEFORMAT ymd")
                                    Dim CheckForRepected = " select count( *) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
                                    "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
                                    " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
                                    " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                                    Dim Processed As Integer = Session.ExecuteScalar(CheckForRepected)
                                    If Processed = 0 Then
                                        Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed]) VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                                        Session.ExecuteNonQuery(structUpdate)
                                        nSucceeded = nSucceeded + 1
                                        nTotalSucceeded = nTotalSucceeded + 1
                                    Else
                                        nOldSucceeded = nOldSucceeded + 1
                                        nTotalSucceeded = nTotalSucceeded + 1
                                    End If
                                End If

                            Catch ex As Exception
                                ' Problem rows here supply only Oid and Text. ClockId,
                                ' TransactionStatus and TransactionDate are not given values.
                                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "')"
                                Session.ExecuteNonQuery(strLog)
                            End Try
                        Next Line

                        DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
                        ' This branch writes its summary row with TransactionStatus 0.
                        Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadClockDataSuccessfully','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog1)
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ProblemInSaveData"))
                        Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ProblemInSaveData','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog)
                    End Try
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CantSaveClockFile"))
                    Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'CantSaveClockFile','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                    Session.ExecuteNonQuery(strLog)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorInDeviceConnection"))
                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorInDeviceConnection','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                Session.ExecuteNonQuery(strLog)
            End If
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' Disconnect runs after both the connected path and the failed-connection path.
            axCZKEM1.Disconnect()
            Progress.Close()
            Progress.Dispose()
        ElseIf (CurrentDevice.Model = DeviceManagement.ModelList.FingerTick_Q2i And CurrentDevice.ConnectionType = DeviceManagement.ConnectionTypeList.IP) Then
            Dim Progress As New Form
            Progress.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Progress.Size = New Size(300, 25)
            Progress.ShowInTaskbar = False
            Progress.StartPosition = FormStartPosition.CenterScreen
            Progress.TopMost = True

            Dim ProgressBar1 As New DevExpress.XtraEditors.ProgressBarControl
            Progress.Controls.Add(ProgressBar1)
            ProgressBar1.Dock = DockStyle.Fill
            Progress.Show()

            ProgressBar1.Properties.ShowTitle = True
            ProgressBar1.Properties.Appearance.Options.UseFont = True
            ProgressBar1.Properties.Step = 1
            ProgressBar1.Properties.PercentView = False
            ProgressBar1.Properties.Maximum = 10
            ProgressBar1.Properties.Minimum = 0
            ProgressBar1.Properties.Appearance.Options.UseTextOptions = True
            ProgressBar1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

            Dim ConnectionInfo As String = ""
            Dim axCZKEM1 As New BioBridgeSDKLib.BioBridgeSDK
            If (axCZKEM1.Connect_TCPIP(ConnectionInfo, 1, CurrentDevice.IP, CurrentDevice.Port, 0) = 0) Then
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim FolderName As String = "NewFolderForClock"
                Dim strFileName As String = FolderName & "\Clock" & System.DateTime.Now.Year & System.DateTime.Now.Month & System.DateTime.Now.Day & System.DateTime.Now.Hour & System.DateTime.Now.Minute & System.DateTime.Now.Second & System.DateTime.Now.Millisecond & ".csv"
                Dim idwMachineNumber As Integer = CurrentDevice.DeviceNo
                If Not System.IO.Directory.Exists(FolderName) Then
                    System.IO.Directory.CreateDirectory(FolderName)
                End If
                System.Threading.Thread.Sleep(500)
                ProgressBar1.PerformStep()
                ProgressBar1.Update()
                Dim myWriter As StreamWriter = New StreamWriter(strFileName)
                Dim strFileName1 As String = strFileName
                If System.IO.File.Exists(strFileName1) Then
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Dim idwTMachineNumber As Integer
                    Dim idwLogCount As Integer
                    Dim idwInOutMode As Integer
                    Dim idwYear As Integer
                    Dim idwMonth As Integer
                    Dim idwDay As Integer
                    Dim idwHour As Integer
                    Dim idwMinute As Integer
                    Dim idwSecond As Integer
                    Dim idwVerifyMode As Integer
                    Dim idwWorkcode As Integer
                    Dim nSucceeded As Integer = 0
                    Dim nOldSucceeded As Integer = 0
                    Dim nTotalSucceeded As Integer = 0
                    Dim nCount As Integer = 0
                    Dim MySplitString As String = ";"
                    axCZKEM1.DisableDevice()
                    Try
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                        If (axCZKEM1.ReadGeneralLog(idwLogCount) = 0) Then
                            System.Threading.Thread.Sleep(500)
                            ProgressBar1.PerformStep()
                            ProgressBar1.Update()
                            ' Same ByRef argument order as the FingerTick branch. Records below
                            ' the year floor are skipped before writing.
                            While (axCZKEM1.SSR_GetGeneralLog(idwTMachineNumber, idwYear, idwMonth, idwDay, idwHour, idwMinute, idwSecond, idwInOutMode, idwVerifyMode, idwWorkcode) = 0)
                                If (idwYear >= 2014) Then
                                    nCount = nCount + 1
                                    myWriter.Write(idwTMachineNumber.ToString("000000000") + MySplitString)
                                    myWriter.Write(idwVerifyMode.ToString() + MySplitString)
                                    myWriter.Write(idwYear.ToString() + "-" + idwMonth.ToString("00") + "-" + idwDay.ToString("00") + " " + idwHour.ToString("00") + ":" + idwMinute.ToString("00") + ":" + idwSecond.ToString("00") + MySplitString)
                                    myWriter.Write(CurrentDevice.DeviceNo.ToString("00") + MySplitString)
                                    myWriter.WriteLine("")
                                End If
                            End While
                            System.Threading.Thread.Sleep(500)
                            ProgressBar1.PerformStep()
                            ProgressBar1.Update()
                            If (ClearClockDataPopup = True) Then
                                axCZKEM1.DeleteGeneralLog()
                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadingDataFromTerminalFailed"))
                            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadingDataFromTerminalFailed','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                            Session.ExecuteNonQuery(strLog)
                        End If
                        System.Threading.Thread.Sleep(500)
                        ProgressBar1.PerformStep()
                        ProgressBar1.Update()
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
                        Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog)
                    Finally
                        axCZKEM1.EnableDevice()
                    End Try
                    axCZKEM1.EnableDevice()
                    myWriter.Close()
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Dim filePath = strFileName1
                    Dim Lines As String() = System.IO.File.ReadAllLines(filePath)
                    System.Threading.Thread.Sleep(500)
                    ProgressBar1.PerformStep()
                    ProgressBar1.Update()
                    Try
                        Dim count As Integer = 0
                        Dim Line As String
                        For Each Line In Lines
                            Try
                                Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                                If CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) >= ObjGeneralSetting.MinimumYear And CType(Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength), Double) <= ObjGeneralSetting.MaximumYear Then
                                    Dim DateFullActionCurrent As String = ""
                                    DateFullActionCurrent = Line.Substring(CurrentDevice.YearPosition, CurrentDevice.YearLength) + "-" + Line.Substring(CurrentDevice.MonthPosition, CurrentDevice.MonthLength) + "-" + Line.Substring(CurrentDevice.DayPosition, CurrentDevice.DayLength) + " " + Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                    Dim DateOfClock As DateTime = CType(DateFullActionCurrent, DateTime)
                                    Dim ActionTime As String = Line.Substring(CurrentDevice.HoursPosition, CurrentDevice.HoursLength) + ":" + Line.Substring(CurrentDevice.MinutesPosition, CurrentDevice.MinutesLength) + ":" + Line.Substring(CurrentDevice.SecondsPosition, CurrentDevice.SecondsLength)
                                    Dim ActionTypeCurrent As Integer = Line.Substring(CurrentDevice.ActionPosition, CurrentDevice.ActionLength)
                                    Dim EmployeeCardNo As Integer = Line.Substring(CurrentDevice.EmployeeCardNoPosition, CurrentDevice.EmployeeCardNoLength)
                                    Dim DeviceNo As Integer = Line.Substring(CurrentDevice.DeviceNoPosition, CurrentDevice.DeviceNoLength)
                                    Dim TimeSpanInSeconds As TimeSpan = TimeSpan.Parse(ActionTime)
                                    Session.ExecuteNonQuery("SET DATEFORMAT ymd")
                                    Dim CheckForRepected = " select count( *) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
                                    "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
                                    " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
                                    " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                                    Dim Processed As Integer = Session.ExecuteScalar(CheckForRepected)
                                    If Processed = 0 Then
                                        Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed]) VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                                        Session.ExecuteNonQuery(structUpdate)
                                        nSucceeded = nSucceeded + 1
                                        nTotalSucceeded = nTotalSucceeded + 1
                                    Else
                                        nOldSucceeded = nOldSucceeded + 1
                                        nTotalSucceeded = nTotalSucceeded + 1
                                    End If
                                End If

                            Catch ex As Exception
                                ' Logs the raw failing line, with quotes doubled, and supplies
                                ' only Oid and Text.
                                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text]) VALUES (newid() ,'" + Line.Replace("'", "''") + "')"
                                Session.ExecuteNonQuery(strLog)
                            End Try
                        Next Line

                        DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
                        ' Unlike the FingerTick branch, the summary row here carries status 1.
                        Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadClockDataSuccessfully','" + CurrentDevice.SerialNo.ToString() + "',1,GETDATE())"
                        Session.ExecuteNonQuery(strLog1)
                    Catch ex As Exception
                        DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ProblemInSaveData"))
                        Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ProblemInSaveData','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog)
                    End Try
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CantSaveClockFile"))
                    ' A missing file is logged under the ProblemInSaveData text while the message
                    ' box shows CantSaveClockFile.
                    Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ProblemInSaveData','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                    Session.ExecuteNonQuery(strLog)
                End If
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorInDeviceConnection"))
                Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorInDeviceConnection','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
                Session.ExecuteNonQuery(strLog)
            End If
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            axCZKEM1.Disconnect()
            Progress.Close()
            Progress.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Imports the text file named by strFileName for CurrentDeviceManage, so ReadClockData must
    ''' set both fields first. Static files are sliced by fixed positions like the network CSVs.
    ''' Other file types are split on the device's Delimiter and mapped through the letters in
    ''' TextFileSetting.
    ''' </summary>
    Private Sub readclockfromtext()
        Dim Session As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        Dim filePath = strFileName
        ' All lines are loaded up front. In the delimited branch this array only decides how many
        ' times the parser reads fields.
        Dim Lines As String() = System.IO.File.ReadAllLines(filePath)

        Dim nSucceeded As Integer = 0
        Dim nOldSucceeded As Integer = 0
        Dim nTotalSucceeded As Integer = 0

        ' Sent once before the loop here, rather than before each line as in the device paths.
        Session.ExecuteNonQuery("SET DATEFORMAT ymd")
        ' Static: every field sits at a fixed position and length taken from the device record.
        If (CurrentDeviceManage.TextFileType = DeviceManagement.TextFileTypeList.Static) Then
            Dim count As Integer = 0
            Dim Line As String
            For Each Line In Lines
                Try
                    Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                    ' Same inclusive year window from GeneralSetting as the device paths. Lines
                    ' outside it are dropped without a log row.
                    If CType(Line.Substring(CurrentDeviceManage.YearPosition, CurrentDeviceManage.YearLength), Double) >= ObjGeneralSetting.MinimumYear And CType(Line.Substring(CurrentDeviceManage.YearPosition, CurrentDeviceManage.YearLength), Double) <= ObjGeneralSetting.MaximumYear Then
                        Dim DateFullActionCurrent As String = ""
                        DateFullActionCurrent = Line.Substring(CurrentDeviceManage.YearPosition, CurrentDeviceManage.YearLength) + "-" + Line.Substring(CurrentDeviceManage.MonthPosition, CurrentDeviceManage.MonthLength) + "-" + Line.Substring(CurrentDeviceManage.DayPosition, CurrentDeviceManage.DayLength) + " " + Line.Substring(CurrentDeviceManage.HoursPosition, CurrentDeviceManage.HoursLength) + ":" + Line.Substring(CurrentDeviceManage.MinutesPosition, CurrentDeviceManage.MinutesLength) + ":" + Line.Substring(CurrentDeviceManage.SecondsPosition, CurrentDeviceManage.SecondsLength)

                        Dim DateOfClock As DateTime = CType(DateFullActionCurrent, DateTime)
                        ' Re-formats the parsed value as zero-padded invariant yyyy-MM-dd
                        ' HH:mm:ss. Slices that carry spaces or lack leading zeros still produce
                        ' the literal that SET DATEFORMAT ymd expects.
                        DateFullActionCurrent = DateOfClock.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)
                        Dim ActionTime As String = Line.Substring(CurrentDeviceManage.HoursPosition, CurrentDeviceManage.HoursLength) + ":" + Line.Substring(CurrentDeviceManage.MinutesPosition, CurrentDeviceManage.MinutesLength) + ":" + Line.Substring(CurrentDeviceManage.SecondsPosition, CurrentDeviceManage.SecondsLength)

                        Dim ActionTypeCurrent As Integer = Line.Substring(CurrentDeviceManage.ActionPosition, CurrentDeviceManage.ActionLength)
                        Dim EmployeeCardNo As Integer = Line.Substring(CurrentDeviceManage.EmployeeCardNoPosition, CurrentDeviceManage.EmployeeCardNoLength)
                        Dim DeviceNo As Integer = Line.Substring(CurrentDeviceManage.DeviceNoPosition, CurrentDeviceManage.DeviceNoLength)
                        Dim TimeSpanInSeconds As TimeSpan = TimeSpan.Parse(ActionTime)

                        Dim CheckForRepected = " select  count(*) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
                            "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
                            " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
                            " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                        Dim Processed As Integer
                        ' If the duplicate query throws, Processed falls back to 0 and the record
                        ' is inserted anyway.
                        Try
                            Processed = Convert.ToInt32(Session.ExecuteScalar(CheckForRepected))
                        Catch ex As Exception
                            Processed = 0
                        End Try
                        If Processed = 0 Then
                            Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed])  VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                            Session.ExecuteNonQuery(structUpdate)
                            nSucceeded = nSucceeded + 1
                            nTotalSucceeded = nTotalSucceeded + 1
                        Else
                            nOldSucceeded = nOldSucceeded + 1
                            nTotalSucceeded = nTotalSucceeded + 1
                        End If
                    End If
                Catch ex As Exception
                    ' Failure rows name the device through its SerialNo and carry status 0.
                    Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "','" + CurrentDeviceManage.SerialNo.ToString() + "',0,GETDATE())"
                    Session.ExecuteNonQuery(strLog1)
                End Try
            Next Line
            ' Summary row with status 1, written after the loop regardless of how many lines
            ' failed.
            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadClockDataSuccessfully','" + CurrentDeviceManage.SerialNo.ToString() + "',1,GETDATE())"
            Session.ExecuteNonQuery(strLog)
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
        Else
            ' Delimited: TextFileSetting is a template such as U;D;C;A;T whose letters mark which
            ' column holds which value.
            Dim StrTextFileSetting As String = CurrentDeviceManage.TextFileSetting
            Dim CurrentDelimiter As String = CurrentDeviceManage.Delimiter
            Dim FieldArray() As String
            Dim colList = New System.Collections.ArrayList
            ' Collects each distinct non-delimiter character of the template in order, so a
            ' letter's index in colList is its field index. With U;D;C;A;T and delimiter ;, U is
            ' field 0, D is 1, C is 2, A is 3 and T is 4.
            For index = 0 To StrTextFileSetting.Length - 1

                ' Each Char is compared with the Delimiter string. A delimiter character is
                ' skipped, and a letter already in colList is not added a second time.
                If StrTextFileSetting(index) <> CurrentDelimiter And colList.IndexOf(StrTextFileSetting(index)) < 0 Then
                    colList.Add(StrTextFileSetting(index))
                End If
            Next
            ' The parser opens the same file again and reads it record by record alongside the
            ' Lines loop. Using closes it even when ReadFields throws.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)
                MyReader.SetDelimiters(CurrentDelimiter)

                For Each Line In Lines
                    ' ReadFields sits outside the per-line Try, so a malformed line ends the whole
                    ' import instead of being logged.
                    FieldArray = MyReader.ReadFields()
                    Try
                        Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
                        Dim DateFullActionCurrent As String = ""

                        Try
                            ' D supplies the date and C the time, joined by a space. A missing
                            ' letter gives index -1, so the array access throws and Throw passes
                            ' the line to the outer Catch to be logged.
                            DateFullActionCurrent = FieldArray(colList.IndexOf(Char.Parse("D"))) + " " + FieldArray(colList.IndexOf(Char.Parse("C")))
                        Catch
                            Throw
                        End Try
                        ' Single quotes are doubled because this text is pasted into the SQL
                        ' literals below.
                        DateFullActionCurrent = DateFullActionCurrent.Replace("'", "''")

                        Dim DateOfClock As DateTime

                        Try
                            ' Falls back to Nothing, which is DateTime.MinValue, when the D column
                            ' does not convert.
                            DateOfClock = CType(FieldArray(colList.IndexOf(Char.Parse("D"))), DateTime)
                        Catch
                            DateOfClock = Nothing
                        End Try
                        Dim ActionTypeCurrent As Integer
                        Try
                            ' A missing or non-numeric A column sets the action type to 0 instead
                            ' of rejecting the line.
                            ActionTypeCurrent = FieldArray(colList.IndexOf(Char.Parse("A")))
                        Catch
                            ActionTypeCurrent = 0
                        End Try

                        Dim EmployeeCardNo As Integer
                        Try
                            ' The card number is required, so any failure here rejects the line.
                            EmployeeCardNo = FieldArray(colList.IndexOf(Char.Parse("U")))
                        Catch
                            Throw
                        End Try

                        Dim DeviceNo As Integer
                        Try
                            DeviceNo = FieldArray(colList.IndexOf(Char.Parse("T")))
                        Catch
                            ' T is optional. A template without T gives DeviceNo 0, but a T column
                            ' that fails to convert rejects the line.
                            If colList.IndexOf(Char.Parse("T")) >= 0 Then Throw
                            DeviceNo = 0
                        End Try

                        Dim TimeSpanInSeconds As TimeSpan
                        Try
                            ' The C column must parse as a time. It becomes ActionTime in seconds,
                            ' so 17:00:00 is stored as 61200.
                            TimeSpanInSeconds = TimeSpan.Parse(FieldArray(colList.IndexOf(Char.Parse("C"))))
                        Catch ex As Exception
                            Throw
                        End Try
                        ' Same duplicate window as the static branch, keyed on the card number and
                        ' the joined D and C text.
                        Dim CheckForRepected = " select  count(*) from clockdata " + " where (EmployeeCardId =   " + EmployeeCardNo.ToString() + " )  and" + _
      "( (DATEDIFF(SECOND,[ActionDate], '" + DateFullActionCurrent + "' ) <= ( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting)  " + _
      " and DATEDIFF(SECOND,[ActionDate],'" + DateFullActionCurrent + "') >= -( select isnull(PeriodInClockToAvoid,1) * 60 from Generalsetting) ) " + _
      " or dateadd(SECOND, -datepart( SECOND, [ActionDate]),[ActionDate]) =  dateadd(SECOND, -datepart( SECOND, '" + DateFullActionCurrent + "'),'" + DateFullActionCurrent + "') ) "
                        ' Unlike the static branch, a failing duplicate query is not defaulted to
                        ' 0; it sends the line to the per-line Catch.
                        Dim Processed As Integer = Session.ExecuteScalar(CheckForRepected)
                        If Processed = 0 Then
                            Dim structUpdate As String = "INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed])  VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" + DateFullActionCurrent + "'," + ActionTypeCurrent.ToString() + "," + EmployeeCardNo.ToString() + "," + DeviceNo.ToString() + "," + TimeSpanInSeconds.TotalSeconds.ToString() + ",0)"
                            Session.ExecuteNonQuery(structUpdate)
                            nSucceeded = nSucceeded + 1
                            nTotalSucceeded = nTotalSucceeded + 1
                        Else
                            nOldSucceeded = nOldSucceeded + 1
                            nTotalSucceeded = nTotalSucceeded + 1
                        End If
                    Catch ex As Exception
                        Dim strLog1 As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'" + ex.Message.ToString().Replace("'", "''") + "','" + CurrentDeviceManage.SerialNo.ToString() + "',0,GETDATE())"
                        Session.ExecuteNonQuery(strLog1)
                    End Try
                Next Line
            End Using
            ' Commits any pending object changes in this view's object space before the success
            ' message is shown.
            Me.ObjectSpace.CommitChanges()
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ReadClockDataSuccessfully"))
            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ReadClockDataSuccessfully','" + CurrentDeviceManage.SerialNo.ToString() + "',1,GETDATE())"
            Session.ExecuteNonQuery(strLog)

        End If
    End Sub

    ''' <summary>
    ''' Same popup pattern as ReadClockDataListView_Execute. Here the OK action runs
    ''' CreateEmployeesTimesCard_Devices_Execute, and only the picked device is used.
    ''' </summary>
    Private Sub CreateEmployeesTimesCard_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateEmployeesTimesCard.Execute
        Dim SelectionPopup As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim SelectionScreen As DeviceManegmentPopup = SelectionPopup.CreateObject(Of DeviceManegmentPopup)()

        Dim dv As DetailView = Application.CreateDetailView(SelectionPopup, SelectionScreen)

        Dim ShowViewParameters As New ShowViewParameters(dv)
        ShowViewParameters.TargetWindow = TargetWindow.NewModalWindow
        ShowViewParameters.Context = TemplateContext.PopupWindow
        ShowViewParameters.Controllers.Add(Application.CreateController(Of DialogController))

        Dim A As SimpleAction = ShowViewParameters.Controllers(0).Actions("DialogOK")
        AddHandler ShowViewParameters.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf CreateEmployeesTimesCard_Devices_Execute

        Dim Source As New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(ShowViewParameters, Source)
    End Sub
    Private Sub CreateEmployeesTimesCard_Devices_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        ' Ignores the popup's ClearClockData flag and passes on only the device.
        CreateEmployeesTimes((TryCast(e.CurrentObject, DeviceManegmentPopup)).DeviceManagement)
    End Sub
    ''' <summary>
    ''' Runs three stored procedures in a fixed order, each on a fresh connection built from
    ''' UpdaterConnectionString.ConnectionStr: CreateEmployeeCalendar, then
    ''' CreateEmployeeTimesTableCard for the picked device, then EmployeeWorkingTimes. Any exception
    ''' skips the remaining procedures and lands in the Catch, which closes the progress window and
    ''' logs ErrorContactSystemAdmin.
    ''' </summary>
    Private Sub CreateEmployeesTimes(ByVal CurrentDevice As DeviceManagement)
        Dim Session As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        ' Declared outside the Try so that the Catch can close and dispose it.
        Dim Progress As New Form
        Try
            Progress.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Progress.Size = New Size(300, 25)
            Progress.ShowInTaskbar = False
            Progress.StartPosition = FormStartPosition.CenterScreen
            Progress.TopMost = True

            Dim ProgressBar1 As New DevExpress.XtraEditors.ProgressBarControl
            Progress.Controls.Add(ProgressBar1)
            ProgressBar1.Dock = DockStyle.Fill
            ' Shown modeless before the first procedure. It stays on top until it is closed after
            ' the success log row or in the Catch.
            Progress.Show()

            ProgressBar1.Properties.ShowTitle = True
            ProgressBar1.Properties.Appearance.Options.UseFont = True
            ProgressBar1.Properties.Step = 1
            ProgressBar1.Properties.PercentView = False
            ProgressBar1.Properties.Maximum = 10
            ProgressBar1.Properties.Minimum = 0
            ProgressBar1.Properties.Appearance.Options.UseTextOptions = True
            ProgressBar1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center

            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' Runs first and takes no parameters.
            Dim SQLCommand1 As New SqlCommand("CreateEmployeeCalendar")
            SQLCommand1.CommandType = System.Data.CommandType.StoredProcedure

            ' Using disposes the connection even if ExecuteNonQuery throws. The explicit Close is
            ' reached only on success.
            Using SQLConn1 As SqlConnection = New SqlConnection(UpdaterConnectionString.ConnectionStr)
                SQLConn1.Open()
                SQLCommand1.Connection = SQLConn1
                ' CommandTimeout 0 removes the time limit, so a long-running procedure keeps the
                ' UI thread blocked until it finishes.
                SQLCommand1.CommandTimeout = 0
                SQLCommand1.ExecuteNonQuery()
                SQLConn1.Close()
            End Using
            ' Three consecutive steps with pauses move the bar with no work between them, which
            ' keeps the total at ten steps.
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            Dim SQLCommand As New SqlCommand("CreateEmployeeTimesTableCard")
            SQLCommand.CommandType = System.Data.CommandType.StoredProcedure


            ' Only this procedure is tied to a device, through the device's Oid passed as a
            ' uniqueidentifier parameter.
            SQLCommand.Parameters.Add("@DeviceManagementOid", SqlDbType.UniqueIdentifier).Value = CurrentDevice.Oid

            Using SQLConn As SqlConnection = New SqlConnection(UpdaterConnectionString.ConnectionStr)
                SQLConn.Open()
                SQLCommand.Connection = SQLConn
                SQLCommand.CommandTimeout = 0
                SQLCommand.ExecuteNonQuery()
                SQLConn.Close()
            End Using
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            ' Runs last and takes no parameters.
            Dim SQLCommand2 As New SqlCommand("EmployeeWorkingTimes")
            SQLCommand2.CommandType = System.Data.CommandType.StoredProcedure
            Using SQLConn2 As SqlConnection = New SqlConnection(UpdaterConnectionString.ConnectionStr)
                SQLConn2.Open()
                SQLCommand2.Connection = SQLConn2
                SQLCommand2.CommandTimeout = 0
                SQLCommand2.ExecuteNonQuery()
                SQLConn2.Close()
            End Using
            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()

            System.Threading.Thread.Sleep(500)
            ProgressBar1.PerformStep()
            ProgressBar1.Update()
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "CreateTimesEmployeeTableSuccessfully"))
            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'CreateTimesEmployeeTableSuccessfully','" + CurrentDevice.SerialNo.ToString() + "',1,GETDATE())"
            ' The log row goes through the XPO session's connection, not through the separate
            ' SqlConnections used for the procedures.
            Session.ExecuteNonQuery(strLog)
            Progress.Close()
            Progress.Dispose()
            ' CommitChanges followed by Refresh reloads this view's objects, so rows written by
            ' the procedures become visible.
            Me.ObjectSpace.CommitChanges()
            Me.ObjectSpace.Refresh()
        Catch ex As Exception
            Progress.Close()
            Progress.Dispose()
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
            Dim strLog As String = "INSERT INTO [ClockDataHasProblem] ([Oid],[Text],[ClockId],[TransactionStatus],[TransactionDate]) VALUES (newid() ,'ErrorContactSystemAdmin','" + CurrentDevice.SerialNo.ToString() + "',0,GETDATE())"
            ' This insert is outside any Try, so if it fails too, the exception leaves the method.
            Session.ExecuteNonQuery(strLog)
        End Try
    End Sub

    Private Sub FilterTimesTable1_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
    End Sub

    ''' <summary>
    ''' Builds a whole-day date range from the current TimesEmployeeTableView. The range becomes the
    ''' Criteria of that object's TimesEmployeeTables collection, so the filtering happens on the
    ''' collection rather than on the view.
    ''' </summary>
    Private Sub FilterTimesTable_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles FilterTimesTable.Execute
        ' Commits pending edits in this object space, including the filter object's own StartDate
        ' and EndDate, before the criteria are built.
        Me.ObjectSpace.CommitChanges()
        ' CType throws InvalidCastException if the current object is not a TimesEmployeeTableView.
        Dim CurrentFilterTimes As TimesEmployeeTableView = CType(Me.View.CurrentObject, TimesEmployeeTableView)
        ' An unset DateTime property compares equal to Nothing, which is DateTime.MinValue, so
        ' each test asks whether that date was entered. With neither date set, no branch runs and
        ' the collection keeps its previous criteria.
        If CurrentFilterTimes.StartDate <> Nothing And CurrentFilterTimes.EndDate <> Nothing Then
            ' The start becomes 23:59:59 of the day before StartDate and the end becomes 00:00 of
            ' the day after EndDate, and both comparisons are strict. For a StartDate on the 10th
            ' and an EndDate on the 12th, DateOfIn must fall after 23:59:59 on the 9th and before
            ' midnight on the 13th, which covers the 10th through the 12th.
            Dim FinalStartDate As New DateTime(CurrentFilterTimes.StartDate.Year, CurrentFilterTimes.StartDate.Month, CurrentFilterTimes.StartDate.Day, 23, 59, 59)
            Dim FinalEndDate As New DateTime(CurrentFilterTimes.EndDate.Year, CurrentFilterTimes.EndDate.Month, CurrentFilterTimes.EndDate.Day, 0, 0, 0)
            FinalStartDate = FinalStartDate.AddDays(-1)
            FinalEndDate = FinalEndDate.AddDays(1)
            ' The dates are passed as parameter values for the ? placeholders, so they are never
            ' formatted into the criteria text.
            CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)

        ElseIf CurrentFilterTimes.StartDate <> Nothing Then
            Dim FinalStartDate As New DateTime(CurrentFilterTimes.StartDate.Year, CurrentFilterTimes.StartDate.Month, CurrentFilterTimes.StartDate.Day, 23, 59, 59)
            ' With only a start date, the range runs to the end of today.
            Dim FinalEndDate As New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0)
            FinalStartDate = FinalStartDate.AddDays(-1)
            FinalEndDate = FinalEndDate.AddDays(1)
            CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)
        ElseIf CurrentFilterTimes.EndDate <> Nothing Then
            ' With only an end date, the range starts at the beginning of today.
            Dim FinalStartDate As New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
            Dim FinalEndDate As New DateTime(CurrentFilterTimes.EndDate.Year, CurrentFilterTimes.EndDate.Month, CurrentFilterTimes.EndDate.Day, 0, 0, 0)
            FinalStartDate = FinalStartDate.AddDays(-1)
            FinalEndDate = FinalEndDate.AddDays(1)
            CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)
        End If
    End Sub


    ''' <summary>
    ''' Creates GeneralSetting.BackupPath if it is missing, runs the BackUpDatabaseSP procedure
    ''' through the XPO session and reports the path. Any exception, including a missing
    ''' GeneralSetting row, only shows BackupNotSuccessful.
    ''' </summary>
    Private Sub BackUpDataBase_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles BackUpDataBase.Execute
        Try
            Dim Session As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
            Dim ObjGeneralSetting As GeneralSetting = Me.ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
            ' The folder is created by this process on the machine running the application, while
            ' the procedure runs on the database server.
            If Not Directory.Exists(ObjGeneralSetting.BackupPath) Then
                Directory.CreateDirectory(ObjGeneralSetting.BackupPath)
            End If
            ' A batch that is just a procedure name executes that procedure on SQL Server, so a
            ' plain ExecuteNonQuery is enough here.
            Session.ExecuteNonQuery("BackUpDatabaseSP")
            ' The label between the localized text and the path is a fixed string that does not go
            ' through CaptionHelper.
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "BackupSucceeded") + vbNewLine + "مسار التخزين" + vbNewLine + ObjGeneralSetting.BackupPath.ToString)
        Catch ex As Exception
            ' The exception itself is neither shown nor logged.
            DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "BackupNotSuccessful"))
        End Try

    End Sub

    ''' <summary>
    ''' Sets the current EndOfServiceGratuity to StatusList.Fixed and shows a success message.
    ''' Nothing is committed here, so the change stays pending in the view's object space until it
    ''' is saved.
    ''' </summary>
    Private Sub ApproveEndOfService_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApproveEndOfService.Execute
        Dim CurrentEndOfService As EndOfServiceGratuity = CType(Me.View.CurrentObject, EndOfServiceGratuity)
        CurrentEndOfService.Status = EndOfServiceGratuity.StatusList.Fixed
        Dim Session As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        ' The lookup throws NullReferenceException when the gratuity has no HrEmployee, and by
        ' then Status has already been changed in memory.
        Dim ObjHREmployee As HrEmployee = Session.GetObjectByKey(Of HrEmployee)(CurrentEndOfService.HrEmployee.Oid)
        ' The success message follows the in-memory change directly, before any save.
        DevExpress.XtraEditors.XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "ApproveEndOfServiceSuccessfully"))
    End Sub

    ''' <summary>
    ''' Same whole-day range logic as FilterTimesTable_Execute, applied to an EditEmployeeTimesWork
    ''' object. An extra employee condition is added when HrEmployee is set.
    ''' </summary>
    Private Sub FilterTimesTableForEdit_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles FilterTimesTableForEdit.Execute
        Me.ObjectSpace.CommitChanges()
        Dim CurrentFilterTimes As EditEmployeeTimesWork = CType(Me.View.CurrentObject, EditEmployeeTimesWork)
        If CurrentFilterTimes.StartDate <> Nothing And CurrentFilterTimes.EndDate <> Nothing Then
            Dim FinalStartDate As New DateTime(CurrentFilterTimes.StartDate.Year, CurrentFilterTimes.StartDate.Month, CurrentFilterTimes.StartDate.Day, 23, 59, 59)
            FinalStartDate = FinalStartDate.AddDays(-1)
            Dim FinalEndDate As New DateTime(CurrentFilterTimes.EndDate.Year, CurrentFilterTimes.EndDate.Month, CurrentFilterTimes.EndDate.Day, 0, 0, 0)
            FinalEndDate = FinalEndDate.AddDays(1)
            If Not IsNothing(CurrentFilterTimes.HrEmployee) Then
                ' HrEmployee is matched against its Oid passed as text. Without an employee, the
                ' date range alone applies.
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ? AND HrEmployee = ?", FinalStartDate, FinalEndDate, CurrentFilterTimes.HrEmployee.Oid.ToString)
            Else
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)
            End If
        ElseIf CurrentFilterTimes.StartDate <> Nothing Then
            Dim FinalStartDate As New DateTime(CurrentFilterTimes.StartDate.Year, CurrentFilterTimes.StartDate.Month, CurrentFilterTimes.StartDate.Day, 23, 59, 59)
            FinalStartDate = FinalStartDate.AddDays(-1)
            ' With only a start date, the range runs through the end of today.
            Dim FinalEndDate As New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 0, 0, 0)
            FinalEndDate = FinalEndDate.AddDays(1)
            If Not IsNothing(CurrentFilterTimes.HrEmployee) Then
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ? AND HrEmployee = ?", FinalStartDate, FinalEndDate, CurrentFilterTimes.HrEmployee.Oid.ToString)
            Else
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)
            End If
        ElseIf CurrentFilterTimes.EndDate <> Nothing Then
            ' With only an end date, the range begins at the start of today.
            Dim FinalStartDate As New DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, 23, 59, 59)
            FinalStartDate = FinalStartDate.AddDays(-1)
            Dim FinalEndDate As New DateTime(CurrentFilterTimes.EndDate.Year, CurrentFilterTimes.EndDate.Month, CurrentFilterTimes.EndDate.Day, 0, 0, 0)
            FinalEndDate = FinalEndDate.AddDays(1)
            If Not IsNothing(CurrentFilterTimes.HrEmployee) Then
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ? AND HrEmployee = ?", FinalStartDate, FinalEndDate, CurrentFilterTimes.HrEmployee.Oid.ToString)
            Else
                CurrentFilterTimes.TimesEmployeeTables.Criteria = DevExpress.Data.Filtering.CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", FinalStartDate, FinalEndDate)
            End If
        End If
    End Sub

End Class
