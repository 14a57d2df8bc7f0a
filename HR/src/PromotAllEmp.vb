' Enables three list-wide actions only for users with suitable roles, and runs each one as a
' database stored procedure. On activation, unless the app uses the in-memory store, all three
' actions are disabled and then re-enabled if any of the current user's roles is supervisor or
' administrative. Each handler runs its procedure through the XPO session behind the view's object
' space, then refreshes that object space so the view shows the database's new state.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Utils
Imports FundAccountingSys.Module
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports FundAccountingSys.Module.BusinessObject
Imports DevExpress.ExpressApp.Xpo

Partial Public Class PromotAllEmp
    Inherits ViewController

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Role checks run only when the connection string differs from this exact in-memory
        ' provider string; otherwise the actions keep whatever enabled state they already have.
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub

    Private Sub CheckPermissionForActions()
        ' Disable first under the shared "Status" key, so a user with no qualifying role, or no
        ' roles at all, cannot run the actions.
        PromotAllEmployees.Enabled.SetItemValue("Status", False)
        UnselectAllEmp.Enabled.SetItemValue("Status", False)
        SelectAllEmp.Enabled.SetItemValue("Status", False)
        For Each roleHR As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If roleHR.IsSupervisor Or roleHR.IsAdministrative Then
                PromotAllEmployees.Enabled.SetItemValue("Status", True)
                UnselectAllEmp.Enabled.SetItemValue("Status", True)
                SelectAllEmp.Enabled.SetItemValue("Status", True)
                ' One qualifying role is enough.
                Exit For
            End If
        Next
    End Sub
    Private Sub PromotAllEmployees_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles PromotAllEmployees.Execute
        Dim session As DevExpress.Xpo.Session = DirectCast(Me.ObjectSpace, XPObjectSpace).Session
        Try
            session.ExecuteSproc("PromotSelectedEmployees")
            ObjectSpace.Refresh()
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try
    End Sub

    Private Sub SelectAllEmp_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles SelectAllEmp.Execute
        Dim session As DevExpress.Xpo.Session = DirectCast(Me.ObjectSpace, XPObjectSpace).Session
        session.ExecuteSproc("SelectAllEmp")
        ' Pending edits are committed before the refresh reloads objects. This handler has no
        ' exception handling, so procedure errors propagate.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    Private Sub UnselectAllEmp_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UnselectAllEmp.Execute
        Dim session As DevExpress.Xpo.Session = DirectCast(Me.ObjectSpace, XPObjectSpace).Session
        session.ExecuteSproc("UnSelectAllEmp")
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub
End Class
