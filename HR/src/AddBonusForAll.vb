' Adds bonuses for all employees by running the AddBounsesForEmps stored procedure through the XPO
' session behind the ObjectSpace. The action is enabled only for supervisor or administrative
' roles, unless the application runs on the in-memory store. Pending changes are committed before
' the procedure runs. The ObjectSpace is committed and refreshed again afterwards, so the view
' shows rows the procedure wrote.
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata.Helpers
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Win.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Xpo

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Module

Public Class AddBonusForAll

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        If Not Me.Application.ConnectionString = "XpoProvider=InMemoryDataStoreProvider;" Then
            CheckPermissionForActions()
        End If
        ' Perform various tasks depending on the target View.
    End Sub
    ''' <summary>
    ''' The action starts disabled under "Status" and is enabled by the first supervisor or
    ''' administrative role found.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        AddBonusForAllEmp.Enabled.SetItemValue("Status", False)
        For Each r As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            If r.IsSupervisor Or r.IsAdministrative Then
                AddBonusForAllEmp.Enabled.SetItemValue("Status", True)
                Exit For
            End If
        Next
    End Sub
    Private Sub AddBonusForAllEmp_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AddBonusForAllEmp.Execute


        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        Dim myXPSession As DevExpress.Xpo.Session = CType(Me.ObjectSpace, XPObjectSpace).Session
        Try
            ' Any exception from the procedure is caught and shown only as a localized message,
            ' and the commit and refresh after the Try block still run.
            myXPSession.ExecuteSproc("AddBounsesForEmps")
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "BonusesWasAddedSuccesfully"))
        Catch ex As Exception
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ErrorContactSystemAdmin"))
        End Try

        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

    End Sub

End Class
