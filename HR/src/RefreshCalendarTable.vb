' One action on a WorkingTable view saves pending edits and runs the database procedure
' RefreshCalender for the current row's Oid. It then commits and refreshes so the view shows what
' the procedure changed. The action is enabled only for supervisor or administrative roles, and
' that check is skipped on the in-memory store.
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering


Partial Public Class RefreshCalendarTable
    Inherits DevExpress.ExpressApp.ViewController

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1822:MarkMembersAsStatic")> _
    Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        If Application.ConnectionString <> "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' Disabled under "Status" first, then enabled if any role of the current user is supervisor or
    ''' administrative.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        Dim role As ExtendedSecurityRole
        RefreshCalenderTableBtn.Enabled.SetItemValue("Status", False)


        For Each role In SecuritySystem.CurrentUser.Roles
            If role.IsSupervisor = True Or role.IsAdministrative = True Then
                RefreshCalenderTableBtn.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub


    Private Sub RefreshCalenderTableBtn_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RefreshCalenderTableBtn.Execute
        ' Saves pending edits first so the procedure, which runs in the database, reads the
        ' current data.
        ObjectSpace.CommitChanges()
        Dim CurrentObject As WorkingTable = CType(View.CurrentObject, WorkingTable)
        If CurrentObject Is Nothing Then
            Return
        End If
        ' Needs an XPO-based object space, and the cast throws for any other kind.
        Dim xpObjectSpace As XPObjectSpace = CType(ObjectSpace, XPObjectSpace)
        Dim xpSession As Session = xpObjectSpace.Session
        xpSession.ExecuteSproc("RefreshCalender", New OperandValue() {New OperandValue(CurrentObject.Oid)})

        ' Saves anything still pending, then Refresh reloads objects so rows changed by the
        ' procedure show up.
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

End Class
