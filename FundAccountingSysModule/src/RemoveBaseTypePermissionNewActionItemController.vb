' Stops the New action in list views of type permission objects from offering the base
' SecuritySystemTypePermissionObject class, leaving only its descendant types. On activation it
' subscribes to the New controller's type collection and makes that controller activate again, so
' the filter takes effect at once.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security.Strategy

Public Class RemoveBaseTypePermissionNewActionItemController
    Inherits ObjectViewController(Of ListView, SecuritySystemTypePermissionObject)
#Region "initializeComponentVB"
    Sub New()
        InitializeComponent()
        Me.RegisterActions(Me.components)
    End Sub
#End Region
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        Dim newObjectController As NewObjectViewController = Frame.GetController(Of NewObjectViewController)()
        AddHandler newObjectController.CollectDescendantTypes, AddressOf controller_CollectDescendantTypes
        ForceEventsRaising(newObjectController)
    End Sub
    Protected Overrides Sub OnDeactivated()
        Dim newObjectController As NewObjectViewController = Frame.GetController(Of NewObjectViewController)()
        RemoveHandler newObjectController.CollectDescendantTypes, AddressOf controller_CollectDescendantTypes
        MyBase.OnDeactivated()
    End Sub
    Private Sub controller_CollectDescendantTypes(ByVal sender As Object, ByVal e As CollectTypesEventArgs)
        e.Types.Remove(GetType(SecuritySystemTypePermissionObject))
    End Sub
    ''' <summary>
    ''' Setting a named Active item to False and then removing it deactivates and reactivates the
    ''' controller; Finally removes the item even if deactivation throws, so the controller is not
    ''' left disabled.
    ''' </summary>
    Private Sub ForceEventsRaising(ByVal controller As NewObjectViewController)
        Try
            controller.Active.SetItemValue("ForceEventsRaising", False)
        Finally
            controller.Active.RemoveItem("ForceEventsRaising")
        End Try
    End Sub

End Class
