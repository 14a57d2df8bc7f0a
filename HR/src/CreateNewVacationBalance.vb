' Opens new records for editing in the current window. Each record lives in its own fresh object
' space, so it is saved or discarded apart from the edits pending in the view that launched it.
' One action creates a vacation balance preset as an added balance stamped with the current time.
' The other creates an empty bonuses and deductions record. Only the vacation balance action is
' gated by role.
Imports System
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
Partial Public Class CreateNewVacationBalance
    Inherits DevExpress.ExpressApp.ViewController

    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Register controls that this Controller defines in the base RegisterActions method.
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' As in the plan controller, the role check runs unless the connection string is exactly
        ' the in-memory provider string.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' Only NewVacationBalance is disabled and then re-enabled for a supervisor or administrative
    ''' role. NewEmpBonuses is never touched here, so role membership does not change its state.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        'Disable All Actions
        NewVacationBalance.Enabled.SetItemValue("Status", False)
        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If (role.IsSupervisor Or role.IsAdministrative) Then
                NewVacationBalance.Enabled.SetItemValue("Status", True)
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
    Private Sub NewVacationBalance_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles NewVacationBalance.Execute
        ' A separate object space keeps the new record out of the current view's unsaved changes
        ' until the new detail view saves it.
        Dim newObjectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()

        Dim theNewRecord As EmployeeVacationBalance = newObjectSpace.CreateObject(Of EmployeeVacationBalance)()
        ' Construction defaults are applied first, so the two assignments below override any
        ' default for those fields.
        theNewRecord.AfterConstruction()
        theNewRecord.VacationType = EmployeeVacationBalance.VacationTypeList.AddedBalance
        theNewRecord.SubmissionDate = DateTime.Now
        Dim viewParams As ShowViewParameters = New ShowViewParameters()
        ' Passing True makes the detail view the root view, so it owns newObjectSpace rather than
        ' sharing the caller's.
        viewParams.CreatedView = Application.CreateDetailView(newObjectSpace, "HR.EmployeeVacationBalance_DetailView", True, theNewRecord)
        viewParams.TargetWindow = TargetWindow.Current
        Dim dvs As DevExpress.ExpressApp.ShowViewSource

        ' The source is the current frame with no originating action, and the view opens in the
        ' current window.
        dvs = New DevExpress.ExpressApp.ShowViewSource(Me.Frame, Nothing)
        Application.ShowViewStrategy.ShowView(viewParams, dvs)

    End Sub
    ''' <summary>
    ''' Same steps as NewVacationBalance against the bonuses and deductions detail view, but it
    ''' leaves the new record with only its construction defaults.
    ''' </summary>
    Private Sub NewEmpBonuses_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles NewEmpBonuses.Execute
        Dim newObjectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()

        Dim theNewRecord As EmployeeBonusesAndDeductions = newObjectSpace.CreateObject(Of EmployeeBonusesAndDeductions)()
        theNewRecord.AfterConstruction()

        Dim viewParams As ShowViewParameters = New ShowViewParameters()
        viewParams.CreatedView = Application.CreateDetailView(newObjectSpace, "HR.EmployeeBonusesAndDeductions_DetailView", True, theNewRecord)
        viewParams.TargetWindow = TargetWindow.Current

        Dim dvs As DevExpress.ExpressApp.ShowViewSource

        dvs = New DevExpress.ExpressApp.ShowViewSource(Me.Frame, Nothing)
        Application.ShowViewStrategy.ShowView(viewParams, dvs)

    End Sub
End Class
