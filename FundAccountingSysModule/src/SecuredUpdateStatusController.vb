' Controls which document status actions a user may run on detail views. On activation it finds
' the ctrDocStatus controller in the same frame and, for each of its six actions, deactivates the
' action unless the matching role request is granted and subscribes a handler that demands that
' role again when the action begins executing. OnDeactivated detaches the six handlers in the same
' pairing, so it must mirror any action added to OnActivated.
Imports DevExpress.ExpressApp
Imports System.ComponentModel

Public Class SecuredUpdateStatusController
    Inherits ViewController
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Runs the parameterless constructor first so designer setup and action registration
        ' happen before the controller joins the container.
        MyClass.New()
        Container.Add(Me)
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
        Me.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.TypeOfView = GetType(DetailView)
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' The status actions belong to ctrDocStatus; each one below gets its own role request.
        Dim controller As ctrDocStatus = Frame.GetController(Of ctrDocStatus)()

        ' Approvar
        AddHandler controller.Approve.Executing, AddressOf ApprovarUpdateStatus_Executing

        ' SetItemValue under the "Security" key on the action's own Active list affects only that
        ' single action, leaving the rest of ctrDocStatus active.
        controller.Approve.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovarPermissionRequest()))

        ' Auditor
        AddHandler controller.Audit.Executing, AddressOf AuditorUpdateStatus_Executing

        controller.Audit.Active.SetItemValue("Security", SecuritySystem.IsGranted(New AuditorPermissionRequest()))

        ' PaymentAccepter
        AddHandler controller.AcceptPayment.Executing, AddressOf PaymentAccepterUpdateStatus_Executing

        controller.AcceptPayment.Active.SetItemValue("Security", SecuritySystem.IsGranted(New PaymentAccepterPermissionRequest()))

        ' PaymentTransmitter
        AddHandler controller.TransmitPayment.Executing, AddressOf PaymentTransmitterUpdateStatus_Executing

        controller.TransmitPayment.Active.SetItemValue("Security", SecuritySystem.IsGranted(New PaymentTransmitterPermissionRequest()))

        ' Transmitter
        AddHandler controller.Transmit.Executing, AddressOf TransmitterUpdateStatus_Executing

        ' Transmit and TransmitPayment are separate actions gated by separate roles.
        controller.Transmit.Active.SetItemValue("Security", SecuritySystem.IsGranted(New TransmitterPermissionRequest()))

        ' Director
        AddHandler controller.saUpdateStatus.Executing, AddressOf DirectorUpdateStatus_Executing

        ' The saUpdateStatus action is tied to the Director role.
        controller.saUpdateStatus.Active.SetItemValue("Security", SecuritySystem.IsGranted(New DirectorPermissionRequest()))

    End Sub

    Protected Overrides Sub OnDeactivated()
        ' Looks up the same controller again to unsubscribe the handlers attached in OnActivated.
        Dim controller As ctrDocStatus = Frame.GetController(Of ctrDocStatus)()
        RemoveHandler controller.Approve.Executing, AddressOf ApprovarUpdateStatus_Executing
        RemoveHandler controller.Audit.Executing, AddressOf AuditorUpdateStatus_Executing
        RemoveHandler controller.AcceptPayment.Executing, AddressOf PaymentAccepterUpdateStatus_Executing
        RemoveHandler controller.TransmitPayment.Executing, AddressOf PaymentTransmitterUpdateStatus_Executing
        RemoveHandler controller.Transmit.Executing, AddressOf TransmitterUpdateStatus_Executing
        RemoveHandler controller.saUpdateStatus.Executing, AddressOf DirectorUpdateStatus_Executing
        MyBase.OnDeactivated()
    End Sub
    Private Sub DirectorUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' Each handler repeats the role check at run time; Demand throws when the request is
        ' denied, so the action does not proceed.
        SecuritySystem.Demand(New DirectorPermissionRequest())
    End Sub

    Private Sub ApprovarUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovarPermissionRequest())
    End Sub

    Private Sub AuditorUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New AuditorPermissionRequest())
    End Sub

    Private Sub PaymentAccepterUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New PaymentAccepterPermissionRequest())
    End Sub

    Private Sub PaymentTransmitterUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New PaymentTransmitterPermissionRequest())
    End Sub

    Private Sub TransmitterUpdateStatus_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New TransmitterPermissionRequest())
    End Sub
End Class
