' Applies the same activate-and-demand pattern to the built-in ExportController, gating it on an
' ExportPermissionRequest: the controller is deactivated for users lacking the grant, and the
' permission is demanded again each time the export action begins.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Security
Imports System.ComponentModel

Public Class SecuredExportController
    Inherits ViewController
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        '
        'SecuredExportController
        '

    End Sub
    Public Sub New()
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        Dim controller As ExportController = Frame.GetController(Of ExportController)()
        AddHandler controller.ExportAction.Executing, AddressOf ExportAction_Executing
        ' A False result switches the whole export controller off, not just its action.
        controller.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ExportPermissionRequest))
    End Sub
    Protected Overrides Sub OnDeactivated()
        Dim controller As ExportController = Frame.GetController(Of ExportController)()
        RemoveHandler controller.ExportAction.Executing, AddressOf ExportAction_Executing
        MyBase.OnDeactivated()
    End Sub
    Private Sub ExportAction_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' Throwing here cancels the export before it runs.
        SecuritySystem.Demand(New ExportPermissionRequest())
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
