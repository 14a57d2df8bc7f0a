' Drives a view whose current object is a TempCreateEmployeePlan. It turns its four actions on
' only for supervisor or administrative roles, and it runs stored procedures through the XPO
' session behind the object space. Every handler calls a stored procedure, commits the object
' space and refreshes it so the view shows rows the procedures changed. The two plan actions first
' commit pending edits. They count employees whose persisted Selected flag is true, and they show
' any runtime error in a message box.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Persistent.Base
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Win.Screens
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB


Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraGrid.Views.Grid

Imports DevExpress.ExpressApp.Model.Core
Imports DevExpress.ExpressApp.Model.DomainLogics
Imports DevExpress.ExpressApp.Model.NodeGenerators
Imports FundAccountingSys.[Module]

Partial Public Class CreateEmployeePlanController
    Inherits DevExpress.ExpressApp.ViewController

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Register controls that this Controller defines in the base RegisterActions method.
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' The role check is skipped only when the connection string exactly matches this in-memory
        ' provider string. The actions then keep whatever enabled state they had, and the "Status"
        ' key is never set.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' All four actions are first disabled under the "Status" key. They are enabled again as soon
    ''' as any role is a supervisor or administrative role, and Exit For stops the loop because
    ''' nothing remains to set. Each role is cast to ExtendedSecurityRole, so a role of another type
    ''' throws during the loop.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        'Disable All Actions
        CreateEmpPlan.Enabled.SetItemValue("Status", False)
        CheckAllEmployees.Enabled.SetItemValue("Status", False)
        CreateTempPlan.Enabled.SetItemValue("Status", False)
        UnCheckAllEmployees.Enabled.SetItemValue("Status", False)

        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If (role.IsSupervisor Or role.IsAdministrative) Then
                CreateEmpPlan.Enabled.SetItemValue("Status", True)
                CheckAllEmployees.Enabled.SetItemValue("Status", True)
                CreateTempPlan.Enabled.SetItemValue("Status", True)
                UnCheckAllEmployees.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub

    Protected Overrides Sub OnAfterConstruction()
        MyBase.OnAfterConstruction()
    End Sub

    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub
    Private Sub CreateEmpPlan_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateEmpPlan.Execute
        ' From here on, a statement that raises an error stops the remaining steps and the error
        ' is shown.
        On Error GoTo ReportError
        ' Committing first saves the view's unsaved edits, such as the temp plan rows, so the
        ' stored procedures see them. The refresh then drops cached objects.
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()

        With CType(Me.View.CurrentObject, TempCreateEmployeePlan)
            Dim Emps As New CollectionSource(ObjectSpace, GetType(HrEmployee))
            ' Wrapping the criteria change in Begin/EndUpdateCriteria applies the Selected = True
            ' filter as one update before List is read.
            Emps.BeginUpdateCriteria()
            Emps.Criteria.Add("HrEmployee", New BinaryOperator("Selected", True))
            Emps.EndUpdateCriteria()
            If Emps.List.Count > 0 Then
                ' A plan is only created when the current object has at least one temp plan.
                ' Otherwise a localized message is shown and nothing runs.
                If .TempPlans.Count > 0 Then
                    Dim xpSession As Session = CType(ObjectSpace, XPObjectSpace).Session
                    xpSession.ExecuteSproc("CreateEmployeePlanSP")
                    ' The count in the message was taken before the procedure ran.
                    XtraMessageBox.Show("Plan was created successfully for (" & Emps.List.Count & ") Employee\s.")
                    xpSession.ExecuteSproc("CheckOfVacations")

                    Dim StartDate As DateTime = New Date(Date.Today.Year, Date.Today.Month, 1)
                    Dim CurrentTime As DateTime = Date.Now
                    ' Gives the last day of the current month. On the 17th of a 30-day month,
                    ' subtracting 16 days gives the 1st, adding a month gives the 1st of the next
                    ' month, and subtracting a day gives the 30th.
                    Dim EndDate As DateTime = CurrentTime.Date.AddDays(-(CurrentTime.Day - 1)).AddMonths(1).AddDays(-1)
                    xpSession.ExecuteSproc("InitialCreateTempPlan", StartDate, EndDate)
                    ' The session transaction is committed before the object space commit and
                    ' refresh reload what the procedures wrote.
                    xpSession.CommitTransaction()
                    Me.ObjectSpace.CommitChanges()
                    Me.ObjectSpace.Refresh()
                Else
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoTempPlanCreated"))
                End If
            Else
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoEmployeeSelected"))
            End If
        End With
        Exit Sub
' This label is reached only through On Error, because Exit Sub ends the normal path first. Steps
' after the failing statement do not run.
ReportError:
        XtraMessageBox.Show(Err.Description)
    End Sub
    Private Sub CreateTempPlan_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreateTempPlan.Execute
        On Error GoTo ReportError
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()

        With CType(Me.View.CurrentObject, TempCreateEmployeePlan)
            Dim Emps As New CollectionSource(ObjectSpace, GetType(HrEmployee))
            Emps.BeginUpdateCriteria()
            Emps.Criteria.Add("HrEmployee", New BinaryOperator("Selected", True))
            Emps.EndUpdateCriteria()
            If Emps.List.Count > 0 Then
                ' Equal start and end dates pass this check. tempPlanSP gets no arguments, so the
                ' commit at the top is the only step that writes the edited dates before it runs.
                If .StartDate <= .EndDate Then
                    Dim xpSession As Session = CType(ObjectSpace, XPObjectSpace).Session
                    xpSession.ExecuteSproc("tempPlanSP")
                    Me.ObjectSpace.CommitChanges()
                    Me.ObjectSpace.Refresh()
                Else
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "StartDateGreaterThanEndDate"))
                End If
            Else
                XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "NoEmployeeSelected"))
            End If
        End With
        Exit Sub
ReportError:
        XtraMessageBox.Show(Err.Description)
    End Sub
    ''' <summary>
    ''' This handler has no On Error, so a procedure failure leaves the handler as an exception
    ''' rather than a message. The commit after the call saves pending view edits, and the refresh
    ''' reloads the changed employees.
    ''' </summary>
    Private Sub CheckAllEmployees_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CheckAllEmployees.Execute
        Dim xpSession As Session = CType(ObjectSpace, XPObjectSpace).Session
        xpSession.ExecuteSproc("SelectAllEmp")
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub
    Private Sub UnCheckAllEmployees_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UnCheckAllEmployees.Execute
        Dim xpSession As Session = CType(ObjectSpace, XPObjectSpace).Session
        ' Mirror of CheckAllEmployees with the UnSelectAllEmp procedure, and it handles errors in
        ' the same way.
        xpSession.ExecuteSproc("UnSelectAllEmp")
        Me.ObjectSpace.CommitChanges()
        Me.ObjectSpace.Refresh()
    End Sub
End Class
