' Gates the nine approval-history actions of ApprovalsHistory on one permission. OnActivated takes
' that controller from the same frame, attaches an Executing handler to each of its nine actions,
' and sets each action's "Security" Active item from ApprovalHistoryPermissionRequest.
' OnDeactivated detaches the same nine handlers, so the two lists must stay paired action for
' action. Every handler demands that same request, so the visible state and the run-time check
' rest on one permission.
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.XtraEditors
Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

''' <summary>
''' Shows or hides the approval-history actions of ApprovalsHistory by the current user's
''' ApprovalHistoryPermissionRequest, and checks the permission again when any of them runs.
''' </summary>
Public Class SecuredApprovalHistoryController
    Inherits ViewController

    ''' <summary>
    ''' The container-based constructor chains to the parameterless one first, so
    ''' InitializeComponent and RegisterActions have run before the controller joins the container.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Designer pattern: the container disposes this controller along with its other
        ' components.
        Me.New()
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is set by InitializeComponent, which both constructors reach. On a disposing
        ' call, the container built there is released before the base controller is disposed.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' RegisterActions must follow InitializeComponent, because it is handed the components
    ''' container that call creates. If the order were swapped, it would receive Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' The permission is read once per activation, so a change in the user's rights shows only
    ''' after the controller activates again.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' The nine actions belong to ApprovalsHistory, so that controller must be in the same
        ' frame.
        Dim parentController = Frame.GetController(Of ApprovalsHistory)()
        ' If no ApprovalsHistory controller is in the frame, GetController returns Nothing, this
        ' first AddHandler throws NullReferenceException, and activation fails.
        AddHandler parentController.ApprovalsBankVoucherHistory.Executing, AddressOf ApprovalsBankVoucherHistory_Executing
        ' The "Security" item joins the action's other Active items, so the action stays hidden
        ' whenever this item is False, whatever the others say.
        parentController.ApprovalsBankVoucherHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        ' Each action gets its own IsGranted call with a new request of the same type, so all nine
        ' items receive the same answer. The history actions are therefore shown or hidden
        ' together, not one by one.
        AddHandler parentController.ApprovalsCreditHistory.Executing, AddressOf ApprovalsCreditHistory_Executing
        parentController.ApprovalsCreditHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsDebitHistory.Executing, AddressOf ApprovalsDebitHistory_Executing
        parentController.ApprovalsDebitHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsJournalVoucherHistory.Executing, AddressOf ApprovalsJournalVoucherHistory_Executing
        parentController.ApprovalsJournalVoucherHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsLoadingVoucherHistory.Executing, AddressOf ApprovalsLoadingVoucherHistory_Executing
        parentController.ApprovalsLoadingVoucherHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsObligationHistory.Executing, AddressOf ApprovalsObligationHistory_Executing
        parentController.ApprovalsObligationHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsPaymentHistory.Executing, AddressOf ApprovalsPaymentHistory_Executing
        parentController.ApprovalsPaymentHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsReceiptHistory.Executing, AddressOf ApprovalsReceiptHistory_Executing
        parentController.ApprovalsReceiptHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
        AddHandler parentController.ApprovalsSalesInvoiceHistory.Executing, AddressOf ApprovalsSalesInvoiceHistory_Executing
        parentController.ApprovalsSalesInvoiceHistory.Active.SetItemValue("Security", SecuritySystem.IsGranted(New ApprovalHistoryPermissionRequest()))
    End Sub

    ''' <summary>
    ''' Looks up the same ApprovalsHistory instance the frame holds and removes exactly the nine
    ''' handlers OnActivated added. Without this, each reactivation would add one more subscription
    ''' per action, and Demand would run several times per click. The "Security" items are left as
    ''' they were set, so the last answer stays until the next activation.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        Dim parentController = Frame.GetController(Of ApprovalsHistory)()
        RemoveHandler parentController.ApprovalsBankVoucherHistory.Executing, AddressOf ApprovalsBankVoucherHistory_Executing
        RemoveHandler parentController.ApprovalsCreditHistory.Executing, AddressOf ApprovalsCreditHistory_Executing
        RemoveHandler parentController.ApprovalsDebitHistory.Executing, AddressOf ApprovalsDebitHistory_Executing
        RemoveHandler parentController.ApprovalsJournalVoucherHistory.Executing, AddressOf ApprovalsJournalVoucherHistory_Executing
        RemoveHandler parentController.ApprovalsLoadingVoucherHistory.Executing, AddressOf ApprovalsLoadingVoucherHistory_Executing
        RemoveHandler parentController.ApprovalsObligationHistory.Executing, AddressOf ApprovalsObligationHistory_Executing
        RemoveHandler parentController.ApprovalsPaymentHistory.Executing, AddressOf ApprovalsPaymentHistory_Executing
        RemoveHandler parentController.ApprovalsReceiptHistory.Executing, AddressOf ApprovalsReceiptHistory_Executing
        RemoveHandler parentController.ApprovalsSalesInvoiceHistory.Executing, AddressOf ApprovalsSalesInvoiceHistory_Executing
        ' Base deactivation runs last, after every handler is detached.
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Demand throws when the permission is missing, which stops the action even if it was reached
    ''' while still visible.
    ''' </summary>
    Private Sub ApprovalsBankVoucherHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    ''' <summary>
    ''' Same check as the bank voucher handler. e.Cancel is not touched, so stopping the action
    ''' rests on the exception Demand throws.
    ''' </summary>
    Private Sub ApprovalsCreditHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsDebitHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsJournalVoucherHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsLoadingVoucherHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsObligationHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsPaymentHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    Private Sub ApprovalsReceiptHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub

    ''' <summary>
    ''' Last of the nine handlers. A new history action on ApprovalsHistory needs its own handler
    ''' here, plus matching AddHandler, SetItemValue and RemoveHandler lines in OnActivated and
    ''' OnDeactivated.
    ''' </summary>
    Private Sub ApprovalsSalesInvoiceHistory_Executing(ByVal sender As Object, ByVal e As CancelEventArgs)
        SecuritySystem.Demand(New ApprovalHistoryPermissionRequest())
    End Sub
End Class
