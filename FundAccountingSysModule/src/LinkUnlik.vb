' Reacts after the standard Link and Unlink actions have run in a nested list. Only unlinking
' detail records in a payment's tblDataBaseDetails list does any work: each unlinked record has
' Applied cleared and the view is refreshed. The other view branches are empty.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.Base

Partial Public Class LinkUnlik
    Inherits ViewController
    Private OS As IObjectSpace

    Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' ExecuteCompleted fires after the built-in action finishes, so the selected objects are
        ' already unlinked when the handler runs.
        AddHandler Frame.GetController(Of LinkUnlinkController).UnlinkAction.ExecuteCompleted, AddressOf UnLinkAction_Customize
        AddHandler Frame.GetController(Of LinkUnlinkController).LinkAction.ExecuteCompleted, AddressOf LinkAction_Customize
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
    End Sub

    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
    End Sub

    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
    End Sub
    Private Sub UnLinkAction_Customize(ByVal sender As Object, ByVal e As ActionBaseEventArgs)
        If View.Id = "FundAccountingSys.Module.tblPaymentH_tblDataBaseDetails_ListView" Then
            Dim TempSession As DevExpress.Xpo.Session = CType(ObjectSpace, XPObjectSpace).Session
            ' The args are cast to SimpleActionExecuteEventArgs to reach the selection, and every
            ' selected object must be a tblDataBaseDetail. The flag changes stay in the object
            ' space until it is committed.
            For Each obj As Object In CType(e, SimpleActionExecuteEventArgs).SelectedObjects
                CType(obj, tblDataBaseDetail).Applied = False
            Next

            ' Refreshes the view so it matches the unlinked state.
            View.Refresh()
        ElseIf View.Id = "Claim_TransportVoucherHs_ListView" Then
        End If
    End Sub

    Private Sub LinkAction_Customize(ByVal sender As Object, ByVal e As ActionBaseEventArgs)
        If View.Id = "Claim_TransportVoucherHs_ListView" Then
        End If
    End Sub


End Class
