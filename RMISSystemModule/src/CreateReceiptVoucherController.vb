' Holds the designer half of a partial XAF view controller: per-instance grid, list view, form and
' text box fields, Shared fields that carry receipt voucher, credit note, cancellation note,
' customer and view-parameter objects across controller instances, and simple actions declared
' WithEvents. The container constructor chains to the parameterless constructor and then registers
' the controller with the supplied container, so disposing that container reaches Dispose. Dispose
' releases the designer component container only on an explicit dispose, then always defers to the
' base controller.
Option Strict On

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.Persistent.Validation
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.CloneObject
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports System.ComponentModel

Imports System.Windows.Forms


Partial Public Class CreateReceiptVoucherController
    Inherits ViewController
    ''' <summary>
    ''' Shared, so one value is kept for the whole application rather than per controller; whichever
    ''' instance assigns it last is what every other instance reads.
    ''' </summary>
    Public Shared Customer As RMISCancellationNoteH
    ''' <summary>
    ''' Instance fields, unlike the Shared ones, so each controller keeps its own grid, view and
    ''' form references.
    ''' </summary>
    Dim gridViewCore1 As GridView
    Public Shared RV As RMISReceiptVoucherH
    Public Shared CN As tblRMISCreditNoteH
    Dim currentView As DevExpress.ExpressApp.ListView
    Dim form As Form
    Dim text As Windows.Forms.TextBox

    ''' <summary>
    ''' Shared like the document fields, so a ShowViewParameters stored here stays reachable after
    ''' the action that set it returns, until it is overwritten.
    ''' </summary>
    Public Shared svp As DevExpress.ExpressApp.ShowViewParameters
    Public Shared ReceiptV As RMISReceiptVoucherH
    Public Shared CurrentUser As tblRMISCustomer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's own parameterless constructor before the container
        ' registration below.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when reached from a finalizer, where other managed objects must not
        ' be touched; the Nothing check covers a components container that was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in both branches so the base ViewController always releases its own resources.
        MyBase.Dispose(disposing)
    End Sub



    ' Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to this action's events with Handles; assigning a new action to
    ''' the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Search As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents InByCurrency As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents InByRevenue As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferBillsToFund As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferReceiptVoucher As DevExpress.ExpressApp.Actions.SimpleAction
	
	Friend WithEvents TransferCreditNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CreateStartingNotes As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents Lock As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransStartingNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents ReverseReceiptVoucher As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferDebitNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents ReturnedCheques As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents ChooseFolder As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents MemStuData As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents AcceptBill As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CreateDebitNoteAction As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CancelCreditNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CancelRevenueInvoice As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents UpdateRequestStatus As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferCancellationNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CReceiptVoucher As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CCreditNote As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferHospitalRV As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents TransferHospitalRevenueInvoices As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents CRequestAction As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents ReceiptVoucherReport As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents RequestReceiptVoucher As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents WebCustomerData As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents HospitalCustomerAccount As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents RefreshData As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents UpdateAgreementNoteStatus As DevExpress.ExpressApp.Actions.SimpleAction
End Class
