' Controller that adds five toolbar actions. One sets the temporary-stop flag on every unpaid, not
' permanently stopped loan of the selected loan type in a single database update. The other four
' approve or reject one employee loan, either from a list or from the supervisor detail view. The
' constructor hides approve and reject for users holding an employee role and limits them to loans
' whose Paid and Status are 0. On activation they are disabled unless the user has a supervisor or
' administrative role. Approving or rejecting writes the loan's status and audit fields, commits,
' and then calls the HrNotification stored procedure with the loan's Oid.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Filtering
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.DC
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security

Public Class TempStopingLoans
    Inherits DevExpress.ExpressApp.ViewController

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs the parameterless constructor, so designer-created instances get the
        ' same action setup and role checks before being added to the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub
    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.StopingLoans = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ApprovedLoan = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RejectLoan = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ApprovedLoanDetail = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RejectLoanDetail = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'StopingLoans
        '
        Me.StopingLoans.Caption = "Stoping all loans temporarily"
        Me.StopingLoans.Category = "StopingLoans"
        Me.StopingLoans.ConfirmationMessage = "Are you sure, you want to stop all employees loans temporarily?"
        Me.StopingLoans.Id = "StopingLoans"
        Me.StopingLoans.ImageName = Nothing
        Me.StopingLoans.Shortcut = Nothing
        Me.StopingLoans.Tag = Nothing
        Me.StopingLoans.TargetObjectsCriteria = Nothing
        Me.StopingLoans.TargetObjectType = GetType(LoanType)
        Me.StopingLoans.TargetViewId = ""
        Me.StopingLoans.ToolTip = Nothing
        Me.StopingLoans.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'ApprovedLoan
        '
        Me.ApprovedLoan.Caption = "Approved Loan"
        Me.ApprovedLoan.Category = "View"
        Me.ApprovedLoan.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ApprovedLoan.Id = "ApprovedLoan"
        Me.ApprovedLoan.ImageName = "BO_Validation"
        Me.ApprovedLoan.Shortcut = Nothing
        Me.ApprovedLoan.Tag = Nothing
        Me.ApprovedLoan.TargetObjectsCriteria = Nothing
        Me.ApprovedLoan.TargetObjectType = GetType(EmployeeLoanH)
        Me.ApprovedLoan.TargetViewId = ""
        Me.ApprovedLoan.ToolTip = Nothing
        Me.ApprovedLoan.TypeOfView = Nothing
        '
        'RejectLoan
        '
        Me.RejectLoan.Caption = "Reject Loan"
        Me.RejectLoan.Category = "View"
        Me.RejectLoan.ConfirmationMessage = Nothing
        Me.RejectLoan.Id = "RejectLoan"
        Me.RejectLoan.ImageName = "Action_Delete"
        Me.RejectLoan.Shortcut = Nothing
        Me.RejectLoan.Tag = Nothing
        Me.RejectLoan.TargetObjectsCriteria = Nothing
        Me.RejectLoan.TargetObjectType = GetType(EmployeeLoanH)
        Me.RejectLoan.TargetViewId = ""
        Me.RejectLoan.ToolTip = Nothing
        Me.RejectLoan.TypeOfView = Nothing
        '
        'ApprovedLoanDetail
        '
        Me.ApprovedLoanDetail.Caption = "Approved Loan"
        Me.ApprovedLoanDetail.Category = "View"
        Me.ApprovedLoanDetail.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ApprovedLoanDetail.Id = "ApprovedLoanDetail"
        Me.ApprovedLoanDetail.ImageName = "BO_Validation"
        Me.ApprovedLoanDetail.Shortcut = Nothing
        Me.ApprovedLoanDetail.Tag = Nothing
        Me.ApprovedLoanDetail.TargetObjectsCriteria = Nothing
        Me.ApprovedLoanDetail.TargetObjectType = GetType(EmployeeLoanH)
        Me.ApprovedLoanDetail.TargetViewId = "EmployeeLoanH_DetailView_ForSupervisor"
        Me.ApprovedLoanDetail.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ApprovedLoanDetail.ToolTip = Nothing
        Me.ApprovedLoanDetail.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'RejectLoanDetail
        '
        Me.RejectLoanDetail.Caption = "Reject Loan"
        Me.RejectLoanDetail.Category = "View"
        Me.RejectLoanDetail.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.RejectLoanDetail.Id = "RejectLoanDetail"
        Me.RejectLoanDetail.ImageName = "Action_Delete"
        Me.RejectLoanDetail.Shortcut = Nothing
        Me.RejectLoanDetail.Tag = Nothing
        Me.RejectLoanDetail.TargetObjectsCriteria = Nothing
        Me.RejectLoanDetail.TargetObjectType = GetType(EmployeeLoanH)
        Me.RejectLoanDetail.TargetViewId = "EmployeeLoanH_DetailView_ForSupervisor"
        Me.RejectLoanDetail.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.RejectLoanDetail.ToolTip = Nothing
        Me.RejectLoanDetail.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub
    ''' <summary>
    ''' Created in InitializeComponent; WithEvents lets the Handles clauses below bind each action's
    ''' Execute handler.
    ''' </summary>
    Friend WithEvents StopingLoans As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ApprovedLoan As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RejectLoan As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ApprovedLoanDetail As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RejectLoanDetail As DevExpress.ExpressApp.Actions.SimpleAction

    Public Sub New()
        ' This call is required by the Component Designer.
        InitializeComponent()
        ' Please add any initialization code to the InitializeComponent() call.
        RegisterActions(components)
        ' Active items are keyed "Status", and an action shows only while all its Active items are
        ' true. A single employee role among several hides all four actions, and no later role
        ' brings them back.
        If Not IsNothing(SecuritySystem.CurrentUser) Then
            For Each role As Object In SecuritySystem.CurrentUser.Roles
                If TryCast(role, ExtendedSecurityRole).IsEmployee Then
                    ApprovedLoan.Active.SetItemValue("Status", False)
                    RejectLoan.Active.SetItemValue("Status", False)
                    ApprovedLoanDetail.Active.SetItemValue("Status", False)
                    RejectLoanDetail.Active.SetItemValue("Status", False)
                End If
            Next
        End If
        ' With this criteria the actions apply only to loans whose Paid and Status are both 0, so
        ' an already approved, rejected or paid loan cannot be handled again.
        ApprovedLoan.TargetObjectsCriteria = "Paid = 0 and Status = 0"
        RejectLoan.TargetObjectsCriteria = "Paid = 0 and Status = 0"
        ApprovedLoanDetail.TargetObjectsCriteria = "Paid = 0 and Status = 0"
        RejectLoanDetail.TargetObjectsCriteria = "Paid = 0 and Status = 0"
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' On the in-memory data store the permission check is skipped, so the four actions keep
        ' their default enabled state there.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' All four actions are disabled first and re-enabled on the first supervisor or administrative
    ''' role; Exit For stops there because one match is enough. Enabled is a separate list from
    ''' Active, so actions hidden in the constructor stay hidden even for a supervisor.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        ApprovedLoan.Enabled.SetItemValue("Status", False)
        ApprovedLoanDetail.Enabled.SetItemValue("Status", False)
        RejectLoan.Enabled.SetItemValue("Status", False)
        RejectLoanDetail.Enabled.SetItemValue("Status", False)
        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor Or role.IsAdministrative Then
                ApprovedLoan.Enabled.SetItemValue("Status", True)
                ApprovedLoanDetail.Enabled.SetItemValue("Status", True)
                RejectLoan.Enabled.SetItemValue("Status", True)
                RejectLoanDetail.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub
    Private Sub StopingLoans_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles StopingLoans.Execute
        ' If no loan type is selected the action ends quietly, with no update and no message.
        Dim currentObj As LoanType = CType(View.CurrentObject, LoanType)
        If currentObj Is Nothing Then Return
        Dim session As DevExpress.Xpo.Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        ' Runs directly against the database rather than through the object space. Loans that are
        ' already paid or permanently stopped are left unchanged, and the success message appears
        ' even when no row matched.
        session.ExecuteNonQuery("Update EmployeeLoanH set TemporaryStopped = 1 where LoanType = '" & currentObj.Oid.ToString & "' and Paid = 0 and PermanentStopped = 0")
        XtraMessageBox.Show(DevExpress.ExpressApp.Utils.CaptionHelper.GetLocalizedText("Messages", "StopLoansTempSuccessfully"))
    End Sub

    ''' <summary>
    ''' The changes here are made in the object space and committed by this method before the
    ''' stored procedure runs, so it reads the new status.
    ''' </summary>
    Private Sub ApprovedLoan_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApprovedLoan.Execute
        ' SubmissionDate and LUDate come from separate Date.Now calls, so they can differ
        ' slightly. LUUser is loaded by the current user's id in this same session so that it can
        ' be assigned to the loan.
        Dim currentObj As EmployeeLoanH = CType(View.CurrentObject, EmployeeLoanH)
        currentObj.Approved = True
        currentObj.Status = EmployeeLoanH.LoanStatusList.Approved
        currentObj.SubmissionDate = Date.Now
        Dim session As DevExpress.Xpo.Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        currentObj.LUDate = Date.Now
        currentObj.LUUser = session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ObjectSpace.CommitChanges()
        ' The first argument is 4 here and -4 in the reject handlers; the second is the loan's
        ' Oid.
        session.ExecuteSproc("HrNotification", CType(4, DevExpress.Data.Filtering.OperandValue), CType(currentObj.Oid, DevExpress.Data.Filtering.OperandValue))
    End Sub

    ''' <summary>
    ''' Same steps as ApprovedLoan_Execute, but it sets Approved to False and Status to Rejected and
    ''' passes -4. This action has no confirmation message, unlike the other three.
    ''' </summary>
    Private Sub RejectLoan_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RejectLoan.Execute
        Dim currentObj As EmployeeLoanH = CType(View.CurrentObject, EmployeeLoanH)
        currentObj.Approved = False
        currentObj.Status = EmployeeLoanH.LoanStatusList.Rejected
        currentObj.SubmissionDate = Date.Now
        Dim session As DevExpress.Xpo.Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        currentObj.LUDate = Date.Now
        currentObj.LUUser = session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ObjectSpace.CommitChanges()
        session.ExecuteSproc("HrNotification", CType(-4, DevExpress.Data.Filtering.OperandValue), CType(currentObj.Oid, DevExpress.Data.Filtering.OperandValue))
    End Sub

    ''' <summary>
    ''' Duplicate of ApprovedLoan_Execute, attached only to the
    ''' EmployeeLoanH_DetailView_ForSupervisor detail view; a change to the approval steps must be
    ''' made in both.
    ''' </summary>
    Private Sub ApprovedLoanDetail_Execute(sender As System.Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ApprovedLoanDetail.Execute

        Dim currentObj As EmployeeLoanH = CType(View.CurrentObject, EmployeeLoanH)
        currentObj.Approved = True
        currentObj.Status = EmployeeLoanH.LoanStatusList.Approved
        currentObj.SubmissionDate = Date.Now
        Dim session As DevExpress.Xpo.Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        currentObj.LUDate = Date.Now
        currentObj.LUUser = session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ObjectSpace.CommitChanges()
        session.ExecuteSproc("HrNotification", CType(4, DevExpress.Data.Filtering.OperandValue), CType(currentObj.Oid, DevExpress.Data.Filtering.OperandValue))

    End Sub

    ''' <summary>
    ''' Duplicate of RejectLoan_Execute for the supervisor detail view; keep its status values and
    ''' the -4 argument in step with the list version.
    ''' </summary>
    Private Sub RejectLoanDetail_Execute(sender As System.Object, e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RejectLoanDetail.Execute

        Dim currentObj As EmployeeLoanH = CType(View.CurrentObject, EmployeeLoanH)
        currentObj.Approved = False
        currentObj.Status = EmployeeLoanH.LoanStatusList.Rejected
        currentObj.SubmissionDate = Date.Now
        Dim session As DevExpress.Xpo.Session = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
        currentObj.LUDate = Date.Now
        currentObj.LUUser = session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        ObjectSpace.CommitChanges()
        session.ExecuteSproc("HrNotification", CType(-4, DevExpress.Data.Filtering.OperandValue), CType(currentObj.Oid, DevExpress.Data.Filtering.OperandValue))

    End Sub
End Class
