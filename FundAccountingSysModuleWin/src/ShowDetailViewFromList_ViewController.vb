' Suppresses the default selected-item processing for a fixed set of list views, so that
' double-clicking a row or pressing Enter in them does not open the object's detail view.
' OnActivated subscribes the handler only when the view ID matches one of the listed IDs, and the
' handler marks every event it receives as Handled. OnDeactivated removes the subscription again
' when the controller is deactivated.
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions

Public Class ShowDetailViewFromList_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' Designer constructor: runs the parameterless constructor, then adds this controller to
        ' the container so that disposing the container also disposes it.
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
        components = New System.ComponentModel.Container()
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Each ID is compared exactly and case-sensitively, so a view ID must match its entry
        ' character for character; views that are not listed keep the default processing.
        If Me.View.Id.Equals("HrEmployee_ForTempTableWork_ListView") Or Me.View.Id.Equals("PromotionEmployee_Listview") Or Me.View.Id.Equals("HrEmployee_ListView_ForPrinting") Or Me.View.Id.Equals("HR.TempCreateEmployeePlan_TempPlans_ListView") Or
            Me.View.Id.Equals("FundAccountingSys.Module.tblDebtNoteH_tblDebtNoteDs_ListView") Or Me.View.Id.Equals("FundAccountingSys.Module.tblCreditNoteH_tblCreditNoteDs_ListView") Or
            Me.View.Id.Equals("FundAccountingSys.Module.tblSalesInvoiceH_tblSalesInvoiceDs_ListView") Or Me.View.Id.Equals("FundAccountingSys.Module.tblPaymentH_tblPaymentDs_ListView") Or
                Me.View.Id.Equals("FundAccountingSys.Module.tblReceiptH_tblReceiptDs_ListView") Or Me.View.Id.Equals("FundAccountingSys.Module.tblObligationsH_tblObligationsDs_ListView") Or
                    Me.View.Id.Equals("FundAccountingSys.Module.tblJournalVoucherH_tblJournalVoucherDs_ListView") Or
            Me.View.Id.Equals("FundAccountingSys.Module.tblJournalVoucherH_tblJournalVoucherDs_ListView_Cheques") Or
            Me.View.Id.Equals("ComplexPaymentCredit_ListView") Or Me.View.Id.Equals("ComplexPaymentDebit_ListView") Or
            Me.View.Id.Equals("ComplexReceiptCredit_ListView") Or Me.View.Id.Equals("ComplexReceiptDebit_ListView") Or
            Me.View.Id.Equals("FundAccountingSys.Module.tblCheques_tblDataBaseDetails_ListView") Then
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
            If processCurrentObjectController IsNot Nothing Then
                AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting Handled tells ListViewProcessCurrentObjectController that the item has already been
    ''' processed, so it skips showing the detail view.
    ''' </summary>
    Private Sub processCurrentObjectController_CustomProcessSelectedItem(ByVal sender As Object, ByVal e As CustomProcessListViewSelectedItemEventArgs)
        ' Handle the event.
        e.Handled = True
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events.
        Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Me.Frame.GetController(Of ListViewProcessCurrentObjectController)()
        ' For views that never subscribed, removing the handler has no effect.
        RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
        MyBase.OnDeactivated()
    End Sub


End Class
