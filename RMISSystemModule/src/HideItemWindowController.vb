' Hides the navigation item with id "Revenues" in each window whose frame has a
' ShowNavigationItemController. When the frame is assigned, it subscribes to that controller's
' ItemsInitialized event and deactivates the matching item each time the items are built. On
' deactivation it unsubscribes and drops the reference.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule

Public Class HideItemWindowController
    Inherits WindowController

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Runs the parameterless constructor, then adds this controller to the given container, which
    ''' disposes it along with its other components.
    ''' </summary>
    <DebuggerNonUserCode()>
    Public Sub New(Container As IContainer)
        MyClass.New()

        ' Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Kept so that OnDeactivated can unsubscribe from the same instance.
    ''' </summary>
    Private navigationController As ShowNavigationItemController

    Protected Overloads Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' Is Nothing when the frame lacks that controller; in that case nothing is hidden.
        navigationController = Frame.GetController(Of ShowNavigationItemController)()
        If navigationController IsNot Nothing Then
            AddHandler navigationController.ItemsInitialized, AddressOf HideItemWindowController_ItemsInitialized
        End If
    End Sub

    Protected Overloads Overrides Sub OnDeactivated()
        If navigationController IsNot Nothing Then
            RemoveHandler navigationController.ItemsInitialized, AddressOf HideItemWindowController_ItemsInitialized
            navigationController = Nothing
        End If
        MyBase.OnDeactivated()
    End Sub

    Private Sub HideItemWindowController_ItemsInitialized(ByVal sender As Object, ByVal e As EventArgs)
        ' Scans only the top-level items of the navigation action, so a Revenues item nested
        ' inside a group is not reached.
        For Each item As ChoiceActionItem In navigationController.ShowNavigationItemAction.Items
            If item.Id.Equals("Revenues") Then
                ' The item's own id is used as the Active key, so the item stays hidden until that
                ' key is set back to True.
                item.Active(item.Id) = False
            End If
        Next
    End Sub

    Private Sub HideItemByCaption(items As ChoiceActionItemCollection, navigationItemId As String)

    End Sub

End Class
