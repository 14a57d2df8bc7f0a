Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Persistent.Base
Imports System.Data.OracleClient
Imports DevExpress.Persistent.Validation
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraReports.UI
Imports RMISSystem.Module.BusinessObjects
Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule

Partial Public Class CreateReceiptVoucherController
    Inherits DevExpress.ExpressApp.ViewController

    'NOTE: The following procedure is required by the ComponentDesigner
    'It can be modified using the ComponentDesigner.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Search = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.InByCurrency = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.InByRevenue = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferCreditNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateStartingNotes = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.Lock = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransStartingNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ReverseReceiptVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferDebitNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ReturnedCheques = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ChooseFolder = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.MemStuData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.AcceptBill = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateDebitNoteAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelCreditNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CancelRevenueInvoice = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateRequestStatus = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferCancellationNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CReceiptVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CCreditNote = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferHospitalRV = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferHospitalRevenueInvoices = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CRequestAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RequestReceiptVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.WebCustomerData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.UpdateAgreementNoteStatus = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferBillsToFund = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.TransferReceiptVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ReceiptVoucherReport = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.HospitalCustomerAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RefreshData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'Search
        '
        Me.Search.Caption = "بحث"
        Me.Search.Category = "RevenuesSearch"
        Me.Search.ConfirmationMessage = Nothing
        Me.Search.Id = "RevenuesSearch"
        Me.Search.ToolTip = Nothing
        '
        'InByCurrency
        '
        Me.InByCurrency.Caption = "By Currency"
        Me.InByCurrency.Category = "View"
        Me.InByCurrency.ConfirmationMessage = Nothing
        Me.InByCurrency.Id = "InByCurrency"
        Me.InByCurrency.ImageName = "BO_Sale_Item"
        Me.InByCurrency.TargetViewId = "Munic_DashBoard"
        Me.InByCurrency.TargetViewType = DevExpress.ExpressApp.ViewType.DashboardView
        Me.InByCurrency.ToolTip = Nothing
        Me.InByCurrency.TypeOfView = GetType(DevExpress.ExpressApp.DashboardView)
        '
        'InByRevenue
        '
        Me.InByRevenue.Caption = "By Revenue"
        Me.InByRevenue.Category = "View"
        Me.InByRevenue.ConfirmationMessage = Nothing
        Me.InByRevenue.Id = "InByRevenue"
        Me.InByRevenue.ImageName = "BO_Invoice"
        Me.InByRevenue.TargetViewId = "Munic_DashBoard"
        Me.InByRevenue.TargetViewType = DevExpress.ExpressApp.ViewType.DashboardView
        Me.InByRevenue.ToolTip = Nothing
        Me.InByRevenue.TypeOfView = GetType(DevExpress.ExpressApp.DashboardView)
        '
        'TransferCreditNote
        '
        Me.TransferCreditNote.Caption = "ترحيل الإشعار الدائن"
        Me.TransferCreditNote.Category = "View"
        Me.TransferCreditNote.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferCreditNote.Id = "TransferCreditNote"
        Me.TransferCreditNote.ImageName = "BO_Transition"
        Me.TransferCreditNote.TargetViewId = "tblRMISCreditNoteH_DetailView"
        Me.TransferCreditNote.ToolTip = Nothing
        '
        'CreateStartingNotes
        '
        Me.CreateStartingNotes.Caption = "إشاء السندات"
        Me.CreateStartingNotes.Category = "View"
        Me.CreateStartingNotes.ConfirmationMessage = Nothing
        Me.CreateStartingNotes.Id = "CreateStartingNotes"
        Me.CreateStartingNotes.ImageName = "ActionContainerBarItem"
        Me.CreateStartingNotes.TargetViewId = "STARTING_NOTE_ListView"
        Me.CreateStartingNotes.ToolTip = Nothing
        '
        'Lock
        '
        Me.Lock.Caption = "تثبيت السندات"
        Me.Lock.Category = "View"
        Me.Lock.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.Lock.Id = "LockAction"
        Me.Lock.ImageName = "Action_Grant"
        Me.Lock.TargetViewId = "STARTING_NOTE_ListView"
        Me.Lock.ToolTip = Nothing
        '
        'TransStartingNote
        '
        Me.TransStartingNote.Caption = "ترحيل إلى الأستاذ العام"
        Me.TransStartingNote.Category = "View"
        Me.TransStartingNote.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransStartingNote.Id = "TransStartingNote"
        Me.TransStartingNote.ImageName = "BO_Transition"
        Me.TransStartingNote.TargetViewId = "STARTING_NOTE_ListView"
        Me.TransStartingNote.ToolTip = Nothing
        '
        'ReverseReceiptVoucher
        '
        Me.ReverseReceiptVoucher.Caption = "عكس السند"
        Me.ReverseReceiptVoucher.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.ReverseReceiptVoucher.Id = "ReverseReceiptVoucher"
        Me.ReverseReceiptVoucher.ImageName = "Action_Reload"
        Me.ReverseReceiptVoucher.TargetViewId = "RMISReceiptVoucherHMunic_DetailView"
        Me.ReverseReceiptVoucher.ToolTip = Nothing
        '
        'TransferDebitNote
        '
        Me.TransferDebitNote.Caption = "ترحيل الإشعار المدين"
        Me.TransferDebitNote.Category = "View"
        Me.TransferDebitNote.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferDebitNote.Id = "TransferDebitNote"
        Me.TransferDebitNote.ImageName = "BO_Transition"
        Me.TransferDebitNote.TargetViewId = "tblRMISDebitNoteH_DetailView"
        Me.TransferDebitNote.ToolTip = Nothing
        '
        'ReturnedCheques
        '
        Me.ReturnedCheques.Caption = "شيكات راجعة"
        Me.ReturnedCheques.Category = "ReturnedCheques"
        Me.ReturnedCheques.ConfirmationMessage = Nothing
        Me.ReturnedCheques.Id = "ReturnedCheques"
        Me.ReturnedCheques.ToolTip = Nothing
        '
        'ChooseFolder
        '
        Me.ChooseFolder.Caption = "اختيار ملف"
        Me.ChooseFolder.Category = "ChooseFolder"
        Me.ChooseFolder.ConfirmationMessage = Nothing
        Me.ChooseFolder.Id = "ChooseFolder"
        Me.ChooseFolder.TargetViewId = "HospitalStudentsMembers_DetailView"
        Me.ChooseFolder.ToolTip = Nothing
        '
        'MemStuData
        '
        Me.MemStuData.Caption = "استيراد البيانات"
        Me.MemStuData.Category = "Action1"
        Me.MemStuData.ConfirmationMessage = Nothing
        Me.MemStuData.Id = "MemStuData"
        Me.MemStuData.TargetViewId = "HospitalStudentsMembers_DetailView"
        Me.MemStuData.ToolTip = Nothing
        '
        'AcceptBill
        '
        Me.AcceptBill.Caption = "Accept Bill"
        Me.AcceptBill.Category = "View"
        Me.AcceptBill.ConfirmationMessage = Nothing
        Me.AcceptBill.Id = "AcceptBill"
        Me.AcceptBill.TargetViewId = "RMIS_REVENUEINVOICEH_DetailView"
        Me.AcceptBill.ToolTip = Nothing
        '
        'CreateDebitNoteAction
        '
        Me.CreateDebitNoteAction.Caption = "إشعار مدين"
        Me.CreateDebitNoteAction.Category = "CreateDebitNoteAction"
        Me.CreateDebitNoteAction.ConfirmationMessage = Nothing
        Me.CreateDebitNoteAction.Id = "CreateDebitNoteAction"
        Me.CreateDebitNoteAction.ToolTip = Nothing
        '
        'CancelCreditNote
        '
        Me.CancelCreditNote.Caption = "Cancel Credit Note"
        Me.CancelCreditNote.Category = "View"
        Me.CancelCreditNote.ConfirmationMessage = Nothing
        Me.CancelCreditNote.Id = "CancelCreditNote"
        Me.CancelCreditNote.TargetViewId = "tblRMISCreditNoteH_DetailView"
        Me.CancelCreditNote.ToolTip = Nothing
        '
        'CancelRevenueInvoice
        '
        Me.CancelRevenueInvoice.Caption = "Cancel Revenue Invoice"
        Me.CancelRevenueInvoice.Category = "View"
        Me.CancelRevenueInvoice.ConfirmationMessage = Nothing
        Me.CancelRevenueInvoice.Id = "CancelRevenueInvoice"
        Me.CancelRevenueInvoice.TargetViewId = "RMIS_REVENUEINVOICEH_DetailView"
        Me.CancelRevenueInvoice.ToolTip = Nothing
        '
        'UpdateRequestStatus
        '
        Me.UpdateRequestStatus.Caption = "Update Request Status"
        Me.UpdateRequestStatus.Category = "View"
        Me.UpdateRequestStatus.ConfirmationMessage = Nothing
        Me.UpdateRequestStatus.Id = "UpdateRequestStatus"
        Me.UpdateRequestStatus.TargetViewId = "tblRMISRequests_DetailView"
        Me.UpdateRequestStatus.ToolTip = Nothing
        '
        'TransferCancellationNote
        '
        Me.TransferCancellationNote.Caption = "تحديث الحالة"
        Me.TransferCancellationNote.Category = "View"
        Me.TransferCancellationNote.ConfirmationMessage = "هل أنت متأكد ؟" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TransferCancellationNote.Id = "TransferCancellationNote"
        Me.TransferCancellationNote.ImageName = "Action_Grant"
        Me.TransferCancellationNote.TargetViewId = "RMISCancellationNoteH_DetailView"
        Me.TransferCancellationNote.ToolTip = Nothing
        '
        'CReceiptVoucher
        '
        Me.CReceiptVoucher.Caption = "سند قبض"
        Me.CReceiptVoucher.Category = "CReceiptVoucher"
        Me.CReceiptVoucher.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CReceiptVoucher.Id = "CReceiptVoucher"
        Me.CReceiptVoucher.ToolTip = Nothing
        '
        'CCreditNote
        '
        Me.CCreditNote.Caption = "إشعار دائن"
        Me.CCreditNote.Category = "CCreditNote"
        Me.CCreditNote.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CCreditNote.Id = "CCreditNote"
        Me.CCreditNote.ToolTip = Nothing
        '
        'TransferHospitalRV
        '
        Me.TransferHospitalRV.Caption = "ترحيل سندات القبض إلى الأستاذ العام"
        Me.TransferHospitalRV.Category = "View"
        Me.TransferHospitalRV.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferHospitalRV.Id = "TransferHospitalRV"
        Me.TransferHospitalRV.ImageName = "BO_Opportunity"
        Me.TransferHospitalRV.TargetViewId = "RMISFundTransaction_DetailView"
        Me.TransferHospitalRV.ToolTip = Nothing
        '
        'TransferHospitalRevenueInvoices
        '
        Me.TransferHospitalRevenueInvoices.Caption = "ترحيل الفواتير إلى الأستاذ العام"
        Me.TransferHospitalRevenueInvoices.Category = "View"
        Me.TransferHospitalRevenueInvoices.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferHospitalRevenueInvoices.Id = "TransferHospitalRevenueInvoices"
        Me.TransferHospitalRevenueInvoices.ImageName = "Action_Paste"
        Me.TransferHospitalRevenueInvoices.TargetViewId = "RMISFundTransaction_DetailView"
        Me.TransferHospitalRevenueInvoices.ToolTip = Nothing
        '
        'CRequestAction
        '
        Me.CRequestAction.Caption = "مطالبة"
        Me.CRequestAction.Category = "CRequestAction"
        Me.CRequestAction.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CRequestAction.Id = "CRequestAction"
        Me.CRequestAction.ToolTip = Nothing
        '
        'RequestReceiptVoucher
        '
        Me.RequestReceiptVoucher.Caption = "سند قبض"
        Me.RequestReceiptVoucher.Category = "View"
        Me.RequestReceiptVoucher.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.RequestReceiptVoucher.Id = "RequestReceiptVoucher"
        Me.RequestReceiptVoucher.ImageName = "BO_Opportunity"
        Me.RequestReceiptVoucher.TargetViewId = "tblRMISRequests_DetailView"
        Me.RequestReceiptVoucher.ToolTip = Nothing
        '
        'WebCustomerData
        '
        Me.WebCustomerData.Caption = "كشف حساب"
        Me.WebCustomerData.ConfirmationMessage = Nothing
        Me.WebCustomerData.Id = "WebCustomerData"
        Me.WebCustomerData.TargetViewId = "WebDashboard"
        Me.WebCustomerData.ToolTip = Nothing
        '
        'UpdateAgreementNoteStatus
        '
        Me.UpdateAgreementNoteStatus.Caption = "إعتماد"
        Me.UpdateAgreementNoteStatus.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.UpdateAgreementNoteStatus.Id = "UpdateAgreementNoteStatus"
        Me.UpdateAgreementNoteStatus.ImageName = "Action_Grant"
        Me.UpdateAgreementNoteStatus.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.UpdateAgreementNoteStatus.ToolTip = Nothing
        Me.UpdateAgreementNoteStatus.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'TransferBillsToFund
        '
        Me.TransferBillsToFund.Caption = "ترحيل الى الأستاذ العام "
        Me.TransferBillsToFund.Category = "View"
        Me.TransferBillsToFund.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferBillsToFund.Id = "TransferBillsToFund"
        Me.TransferBillsToFund.ImageName = "BO_Transition"
        Me.TransferBillsToFund.TargetObjectType = GetType(RMISSystem.Module.tblRMISRevenueInvoiceH)
        Me.TransferBillsToFund.TargetViewId = ""
        Me.TransferBillsToFund.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.TransferBillsToFund.ToolTip = Nothing
        Me.TransferBillsToFund.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'TransferReceiptVoucher
        '
        Me.TransferReceiptVoucher.Caption = "ترحيل الى الأستاذ العام "
        Me.TransferReceiptVoucher.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.TransferReceiptVoucher.Id = "TransferReceiptVoucher"
        Me.TransferReceiptVoucher.ImageName = "BO_Transition"
        Me.TransferReceiptVoucher.TargetObjectType = GetType(RMISSystem.Module.RMISReceiptVoucherH)
        Me.TransferReceiptVoucher.TargetViewId = ""
        Me.TransferReceiptVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.TransferReceiptVoucher.ToolTip = Nothing
        Me.TransferReceiptVoucher.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'ReceiptVoucherReport
        '
        Me.ReceiptVoucherReport.Caption = "طباعة السند"
        Me.ReceiptVoucherReport.ConfirmationMessage = Nothing
        Me.ReceiptVoucherReport.Id = "ReceiptVoucherReport"
        Me.ReceiptVoucherReport.ImageName = "BO_Report"
        Me.ReceiptVoucherReport.TargetObjectType = GetType(RMISSystem.Module.RMISReceiptVoucherH)
        Me.ReceiptVoucherReport.TargetViewId = ""
        Me.ReceiptVoucherReport.ToolTip = Nothing
        '
        'HospitalCustomerAccount
        '
        Me.HospitalCustomerAccount.Caption = "كشف حساب"
        Me.HospitalCustomerAccount.Category = "View"
        Me.HospitalCustomerAccount.ConfirmationMessage = Nothing
        Me.HospitalCustomerAccount.Id = "HospitalCustomerAccount"
        Me.HospitalCustomerAccount.ImageName = "BO_Report"
        Me.HospitalCustomerAccount.TargetObjectType = GetType(RMISSystem.Module.tblRMISCustomer)
        Me.HospitalCustomerAccount.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.HospitalCustomerAccount.ToolTip = Nothing
        Me.HospitalCustomerAccount.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'RefreshData
        '
        Me.RefreshData.Caption = "تحديث"
        Me.RefreshData.ConfirmationMessage = Nothing
        Me.RefreshData.Id = "RefreshData"
        Me.RefreshData.ImageName = "Action_Refresh"
        Me.RefreshData.TargetObjectType = GetType(RMISSystem.Module.RMISFilterObject)
        Me.RefreshData.ToolTip = Nothing

    End Sub

End Class
