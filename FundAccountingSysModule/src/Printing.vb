' Guards printing with a custom Print permission. PrintingPermission, its request and processor
' follow the same pattern as the role permissions: a request is granted when the permission
' dictionary holds a PrintingPermission. SecuredPrintingController then ties that check to the
' built-in Windows PrintingController, deactivating it for users without the permission and
' demanding the permission again whenever the print action starts.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Security
Imports System
Imports System.ComponentModel

Public Class PrintingPermission
    Implements IOperationPermission

    Public Sub New()
    End Sub
    Public ReadOnly Property Operation() As String Implements DevExpress.ExpressApp.Security.IOperationPermission.Operation
        Get
            Return "Print"
        End Get
    End Property
End Class
Public Class PrintingPermissionRequest
    Implements IPermissionRequest

    Public Function GetHashObject() As Object Implements DevExpress.ExpressApp.Security.IPermissionRequest.GetHashObject
        Return (Me.GetType().FullName)
    End Function
End Class
Public Class PrintingPermissionRequestProcessor
    Inherits PermissionRequestProcessorBase(Of PrintingPermissionRequest)
    Private permissions As IPermissionDictionary
    Public Sub New(ByVal permissions As IPermissionDictionary)
        Me.permissions = permissions
    End Sub
    Public Overrides Function IsGranted(ByVal permissionRequest As PrintingPermissionRequest) As Boolean
        Return (permissions.FindFirst(Of PrintingPermission)() IsNot Nothing)
    End Function
End Class
Public Class SecuredPrintingController
    Inherits ViewController
    Private components As System.ComponentModel.IContainer
    Public Sub New()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        '
        'SecuredPrintingController
        '

    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        Dim controller As DevExpress.ExpressApp.Win.SystemModule.PrintingController = Frame.GetController(Of DevExpress.ExpressApp.Win.SystemModule.PrintingController)()
        ' Paired with the RemoveHandler in OnDeactivated so repeated activation does not stack
        ' handlers.
        AddHandler controller.PrintAction.Executing, AddressOf PrintAction_Executing
        ' The "Security" key adds one entry to the controller's Active list; a False entry
        ' deactivates the whole printing controller for this frame.
        controller.Active.SetItemValue("Security", SecuritySystem.IsGranted(New PrintingPermissionRequest()))
    End Sub

    Protected Overrides Sub OnDeactivated()
        Dim controller As DevExpress.ExpressApp.Win.SystemModule.PrintingController = Frame.GetController(Of DevExpress.ExpressApp.Win.SystemModule.PrintingController)()
        RemoveHandler controller.PrintAction.Executing, AddressOf PrintAction_Executing
        MyBase.OnDeactivated()
    End Sub

    Private Sub PrintAction_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' Demand throws when the request is not granted, so the print action does not go ahead.
        SecuritySystem.Demand(New PrintingPermissionRequest)
    End Sub
End Class
