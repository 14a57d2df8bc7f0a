' Takes over what happens when a row is opened in a fixed set of list views. OnActivated
' subscribes to CustomProcessSelectedItem of the frame's ListViewProcessCurrentObjectController,
' but only when the view's Id is in its list; OnDeactivated unsubscribes. The handler marks every
' such opening as handled, so the framework's own processing does not run. Only
' RMISCustomerData_ListView then shows something: a modal popup listing the receipt voucher
' transactions for the selected row's customer and revenue.
Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Utils
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Controllers
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.ExpressApp.ReportsV2
Imports FundAccountingSys.Module
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports RMISSystem.Module
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.Security

Partial Public Class ShowDetailViewFromList_ViewController
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' Shared, so one value is seen by every instance of this controller.
    ''' </summary>
    Public Shared KindValue As Integer
    Public Sub New()
        InitializeComponent()
        ' Adds the actions held in components, which InitializeComponent fills, to this
        ' controller.
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' String.Equals is ordinal and case-sensitive here, so each Id must match exactly,
        ' including the lower-case webChartData_listview and web_listview. Or evaluates every
        ' comparison. To make another list behave this way, add its Id here; its rows will then
        ' stop opening unless the handler gets a branch for it.
        If View.Id.Equals("RMISCancellationNoteH_RMISDBDetails_ListView") Or
            View.Id.Equals("BILLING_BIS_COUNTERS_TYPES_ListView") Or
            View.Id.Equals("BIS_SERVICES_TYPES_COUNTERS_TYPESS_ListView") Or
            View.Id.Equals("BILLING_BIS_COUNTERS_STATUS_ListView") Or
            View.Id.Equals("BIS_SERVICES_TYPES_COUNTERS_STATUSS_ListView") Or
            View.Id.Equals("BILLING_BIS_DISCOUNT_TYPE_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_DISCOUNT_TYPES_ListView") Or
            View.Id.Equals("BILLING_BIS_CONSUMPTION_TYPES_ListView") Or
            View.Id.Equals("BILLING_SERVICES_SETTINGS_ListView") Or
            View.Id.Equals("BILLING_BIS_STP_SERVICE_ACCOUNTS_ListView") Or
            View.Id.Equals("BILLING_BIS_SERVICES_TYPES_ListView") Or
            View.Id.Equals("BILLING_BIS_BILL_CONSTANTS_ListView") Or
            View.Id.Equals("BILLING_BIS_BILL_CONSTANTS_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_BILL_CONSTANTS_HISTORY_ListView") Or
            View.Id.Equals("BILLING_BILL_CONSTANTS_HISTORY_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_BIS_CONSUMPTION_SEGMENTS_ListView") Or
            View.Id.Equals("BILLING_CONSUMPTION_SEGMENTS_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_CONSUMPTION_SEGMENT_HISTORY_ListView") Or
            View.Id.Equals("BILLING_CONSUMPTION_SEGMENTS_HISTORY_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_CUSTOMERS_AGREEMENTS_ListView") Or
            View.Id.Equals("BILLING_CYCLES_LIST_ListView") Or
            View.Id.Equals("BILLING_READINGS_ListView") Or
            View.Id.Equals("BILLING_WATER_CYCLES_LIST_ListView") Or
            View.Id.Equals("BILLING_ELECTRICITY_CYCLES_LIST_ListView") Or
            View.Id.Equals("Billing_Currencies_ListView") Or
            View.Id.Equals("BIS_SERVICES_COUNTERS_TYPESS_ListView") Or
            View.Id.Equals("BILLING_COUNTERS_STATUS_ListView") Or
            View.Id.Equals("RMISReceiptVoucherH_RMISDBDetails_ListView") Or
            View.Id.Equals("MunicRMISDBDetial_ListView") Or
            View.Id.Equals("BIS_EDIT_READING_NOTE_BIS_READINGSs_ListView") Or
            View.Id.Equals("BIS_EDIT_READING_NOTE_BIS_BILL_HEADERs_ListView") Or
            View.Id.Equals("tblRMISCreditNoteH_RMISDBDetails_ListView") Or
            View.Id.Equals("RMIS_PAYMENTMETHOD_ListView") Or
            View.Id.Equals("RMISReceiptVoucherH_RMISReceipVoucherDs_ListView") Or
            View.Id.Equals("COUNTERS_ListView") Or
            View.Id.Equals("RMIS_Settings_ListView") Or
            View.Id.Equals("HospitalReceiptVoucherCollection_ListView") Or
            View.Id.Equals("RMISDBDetail_ReceiptVoucherAssociation_ListView") Or
            View.Id.Equals("RMISPrePayedAcceptingHistory_ListView") Or
            View.Id.Equals("RMISMuni_ListView") Or
            View.Id.Equals("ReceiptVoucherAssociation_ListView") Or
            View.Id.Equals("BIS_PREPAYMENT_AGREEMENTS_ListView") Or
            View.Id.Equals("BIS_BILL_DETAIL_ASSOCIATION_ListView") Or
            View.Id.Equals("BILLING_ELECTRICITY_CYCLES_ListView") Or
            View.Id.Equals("BILLING_WATER_CYCLES_ListView") Or
            View.Id.Equals("RMISCustomerData_ListView") Or
            View.Id.Equals("tblRMISRevenueInvoiceD_ASSOCIATION_ListView") Or
            View.Id.Equals("RMIS_STARTING_NOTE_H_RMIS_STARTING_NOTE_Ds_ListView") Or
            View.Id.Equals("tblRMISRevenueInvoiceH_tblRMISRevenueInvoiceDs_ListView") Or
            View.Id.Equals("HospitalCustomerData_ListView") Or
            View.Id.Equals("RMISDBDetail_RequestsAssociation_ListView") Or
            View.Id.Equals("RMISFundTransaction_CustomerVouchers_ListView") Or
            View.Id.Equals("RMISFundTransaction_CustomerInvoices_ListView") Or
            View.Id.Equals("RMISMembersData_ListView") Or
            View.Id.Equals("RMISMemberVouchers_ListView") Or
            View.Id.Equals("webChartData_listview") Or
            View.Id.Equals("web_listview") Or
            View.Id.Equals("RMISDBReceiptVoucherAssociationStuMem_ListView") Or
            View.Id.Equals("RMISStudentsData_ListView") Or
            View.Id.Equals("HospitalRevenueInvoiceDAssosiation_ListView") Or
            View.Id.Equals("HospitalRevenueInvoiceDAssosiation_ListView_Copy") Or
            View.Id.Equals("RMISTransferOwnerShipRMISDBDetail_ListView") Or
            View.Id.Equals("RMISDonorsData_ListView") Then
            ' GetController gives Nothing when the frame holds no such controller, and the
            ' subscription is then skipped.
            Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()
            If processCurrentObjectController IsNot Nothing Then
                AddHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
            End If
        End If
    End Sub
    ''' <summary>
    ''' The frame keeps its controllers from view to view, so the handler leaves with the view that
    ''' attached it; the next list opens its rows again.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        ' Runs for every view, including ones that never subscribed. Removing a handler that was
        ' never attached has no effect, so no Id check is needed here.
        Dim processCurrentObjectController As ListViewProcessCurrentObjectController = Frame.GetController(Of ListViewProcessCurrentObjectController)()
        If processCurrentObjectController IsNot Nothing Then
            RemoveHandler processCurrentObjectController.CustomProcessSelectedItem, AddressOf processCurrentObjectController_CustomProcessSelectedItem
        End If
        MyBase.OnDeactivated()
    End Sub
    Private Sub processCurrentObjectController_CustomProcessSelectedItem(sender As Object, e As CustomProcessListViewSelectedItemEventArgs)

        ' The only view whose opened row leads to another view.
        If View.Id.Equals("RMISCustomerData_ListView") Then
            ' A fresh object space from the provider, so the popup's objects load apart from the
            ' list's own object space.
            Dim osp As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            ' The popup lists RMISDBDetail objects through this source, filtered by the criterion
            ' added next.
            Dim colsp As CollectionSource = CType(Application.CreateCollectionSource(osp, GetType(RMISDBDetail), ""), CollectionSource)
            ' The ? placeholders take two values in order: the customerNo and the RevenueName Oid
            ' of the first selected object, both as strings. The selected row must be an
            ' RMISDBDetail with RevenueName set, since both values are read without a check.
            colsp.Criteria.Add("cRIERAI1", CriteriaOperator.Parse("customerNo = ? And RevenueName = ? AND DocumentName = 'Receipt Voucher' and TransactionType = 'C'", TryCast(TryCast(Me.View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISDBDetail).customerNo.ToString, TryCast(TryCast(Me.View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISDBDetail).RevenueName.Oid.ToString))
            Dim newColSrc As New CollectionSource(osp, GetType(RMISSystem.Module.RMISDBDetail))
            Dim showView As New ShowViewParameters()
            ' Builds the list from the PopUpTransaction_ListView model node over colsp; True makes
            ' it a root view.
            showView.CreatedView = Application.CreateListView("PopUpTransaction_ListView", colsp, True)
            ' Shown as a modal popup. The DialogController added below supplies the accept and
            ' cancel actions that close it.
            showView.TargetWindow = TargetWindow.NewModalWindow
            showView.Context = TemplateContext.PopupWindow
            showView.Controllers.Add(Application.CreateController(Of DialogController)())
            ' The current frame is the source, and no action triggers the show.
            Dim showViewSource As New ShowViewSource(Frame, Nothing)
            Application.ShowViewStrategy.ShowView(showView, showViewSource)
        End If
        ' Set for every subscribed view, not only the branch above, so rows in the other listed
        ' views never open the default detail view.
        e.Handled = True
    End Sub
End Class
