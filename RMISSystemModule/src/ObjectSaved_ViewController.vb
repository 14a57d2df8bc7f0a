' Hooks save and control-creation handlers onto specific detail views, choosing them by exact view
' identifier when the controller is activated. OnActivated matches View.Id against fixed strings
' and subscribes the matching handlers to ObjectSpace.Committed, which fires after a successful
' save, or to View.ControlsCreated. OnDeactivated unsubscribes every one of those handlers, so
' each activation starts with no earlier subscriptions. The designer members create and dispose
' the components container that RegisterActions receives.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base

Partial Public Class ObjectSaved_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's own parameterless constructor, so InitializeComponent and
        ' RegisterActions still happen; the controller is then added to the container, which will
        ' dispose it along with the container.
        MyClass.New()
        Container.Add(Me)
    End Sub

    ''' <summary> 
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; the base call runs in every
        ' case.
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    ''' <summary>
    ''' InitializeComponent has to come first, because RegisterActions is handed the components
    ''' container it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' The following call is required by the Component Designer.
        InitializeComponent()
        ' Register your actions controls in the constructor.
        ' Dedicated controls should be preferred over reusable.
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Only the base behaviour runs here.
    ''' </summary>
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' Perform various tasks depending on the target Window.

    End Sub
    ''' <summary>
    ''' View.Id comparisons are exact and case-sensitive, so a renamed or differently cased view
    ''' identifier silently gets no handlers. Or evaluates every comparison, but that only changes
    ''' how many Equals calls run, not which handlers are added.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Access and customize the target View control.

        If View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Or View.Id.Equals("HospitalStudentsInvoiceCreation_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf MembersStudentsInvoiceCreated
        End If

        If View.Id.Equals("RMISTransferOwnerShip_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf TransferOwnershipSaved
        End If

        If View.Id.Equals("RMISCustomerBalanceDistributionH_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf DistributionNoteSaved
        End If

        If View.Id.Equals("RMISCancellationNoteH_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf NoteCancellationSaved
        End If

        If View.Id.Equals("tblRMISDebitNoteH_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf DebitNoteSaved
        End If

        ' This identifier is also matched further down, so a view with it gets both a save handler
        ' and a ControlsCreated handler.
        If View.Id.Equals("Municipilities_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf ReceiptVoucherSaved
        End If

        ' Three view identifiers share this save handler.
        If View.Id.Equals("Hospital_ReceiptVoucher_DetailView") Or View.Id.Equals("HospitalReceiptVoucherDetail_DetialView") Or View.Id.Equals("HospitalReceiptVoucherStuMemDetail_DetialView") Then
            AddHandler ObjectSpace.Committed, AddressOf HospitalReceiptVoucherSaved
        End If

        ' Same identifier as the Committed subscription above; the controls handler is added in a
        ' separate block.
        If View.Id.Equals("Municipilities_DetailView") Then
            AddHandler View.ControlsCreated, AddressOf MunicReceiptVoucherCreated
        End If

        If View.Id.Equals("Hospital_ReceiptVoucher_DetailView") Then
            AddHandler View.ControlsCreated, AddressOf HospitalReceiptVoucherCreated
        End If

        If View.Id.Equals("RMIS_REVENUEINVOICEH_DetailView") Then
            AddHandler View.ControlsCreated, AddressOf MunicRevenueControlsCreated
        End If

        If View.Id.Equals("tblRMISCreditNoteH_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf CreditNoteSaved
        End If

        If View.Id.Equals("HospitalStudentsMembers_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf MemStudInvoices_Created
        End If

        If View.Id.Equals("CreateBills_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf BillsCreated
        End If

        ' This view is the only one whose single block adds both a controls handler and a save
        ' handler.
        If View.Id.Equals("OutPatientInvoices_DetailView") Then
            AddHandler View.ControlsCreated, AddressOf HospitalRevenueControlsCreated
            AddHandler ObjectSpace.Committed, AddressOf OutPatientInvoiceSaved
        End If

        If View.Id.Equals("tblRMISRequests_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf RequestSaved
        End If

        ' This and the next two view identifiers all subscribe the same handler. A view has a
        ' single Id, so at most one of these blocks matches and the handler is added once.
        If View.Id.Equals("HospitalCreateInvoice_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf HospitalRevenueInvoiceSaved
        End If

        If View.Id.Equals("HospitalStudentsCreateInvoice_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf HospitalRevenueInvoiceSaved
        End If

        If View.Id.Equals("HospitalDonorsCreateInvoice_DetailView") Then
            AddHandler ObjectSpace.Committed, AddressOf HospitalRevenueInvoiceSaved
        End If
    End Sub

    ''' <summary>
    ''' Every handler is removed whether or not its view matched; removing a delegate that was never
    ''' added has no effect. Without these removals, activating the controller again on the same
    ''' object space would add a second subscription, and the handler would run twice per save.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        RemoveHandler ObjectSpace.Committed, AddressOf MembersStudentsInvoiceCreated
        RemoveHandler ObjectSpace.Committed, AddressOf TransferOwnershipSaved
        RemoveHandler ObjectSpace.Committed, AddressOf DistributionNoteSaved
        RemoveHandler ObjectSpace.Committed, AddressOf NoteCancellationSaved
        RemoveHandler ObjectSpace.Committed, AddressOf DebitNoteSaved
        RemoveHandler ObjectSpace.Committed, AddressOf ReceiptVoucherSaved
        RemoveHandler ObjectSpace.Committed, AddressOf HospitalReceiptVoucherSaved
        RemoveHandler View.ControlsCreated, AddressOf MunicReceiptVoucherCreated
        RemoveHandler View.ControlsCreated, AddressOf HospitalReceiptVoucherCreated
        RemoveHandler View.ControlsCreated, AddressOf MunicRevenueControlsCreated
        RemoveHandler ObjectSpace.Committed, AddressOf CreditNoteSaved
        RemoveHandler ObjectSpace.Committed, AddressOf MemStudInvoices_Created
        RemoveHandler ObjectSpace.Committed, AddressOf BillsCreated
        RemoveHandler View.ControlsCreated, AddressOf HospitalRevenueControlsCreated
        RemoveHandler ObjectSpace.Committed, AddressOf OutPatientInvoiceSaved
        RemoveHandler ObjectSpace.Committed, AddressOf RequestSaved
        RemoveHandler ObjectSpace.Committed, AddressOf HospitalRevenueInvoiceSaved
        ' The unsubscribing runs before the base call.
        MyBase.OnDeactivated()
    End Sub
End Class
