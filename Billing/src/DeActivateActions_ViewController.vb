' Shows, hides, enables and disables the actions of a frame according to the Id of the view being
' activated. OnActivated runs a long series of separate If blocks. Each block matches one or more
' view Ids and writes entries into the Active (visible) or Enabled (clickable) lists of built-in
' XAF actions, and of actions owned by Buttons_ViewController, REPORTS_ACTIONS_ViewController and
' CreateReceiptVoucherController. Some detail-view blocks read the status SerialNo of the current
' object to decide whether a workflow action can be clicked. Several list views subscribe
' SelectionChanged handlers that re-evaluate actions, or copy the first selected row into Public
' Shared fields, on each selection. OnDeactivated unsubscribes every one of those handlers, so
' each activation wires up only the handlers its view Id asks for.
Imports DevExpress.ExpressApp

Partial Public Class DeActivateActions_ViewController
    Inherits ViewController

    ''' <summary>
    ''' The blocks are independent If statements, not an If/ElseIf chain, so a view Id that appears
    ''' in several blocks receives all of their settings, applied top to bottom. Each SetItemValue
    ''' writes one named entry in an action's Active or Enabled BoolList. The action is visible or
    ''' clickable only while every entry in that list is True, so writing True here clears only this
    ''' key as a blocker. The two keys in use are "myReason" and "MyReson", exactly as spelled, and
    ''' they are separate entries.
    ''' </summary>
    Protected Overrides Sub OnActivated()
		
		MyBase.OnActivated()
        ' Perform various tasks depending on the target View.

        If Not View.Id = "RMISAgreementCancellationNote1_DetailView" And Not View.Id = "RMISAgreementActivation_DetailView" Then
            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("UpdateAgreementNoteStatus").Active.SetItemValue("MyReson", False)

        End If

        ' String.Equals is an exact, case-sensitive comparison, so each Id literal must match the
        ' model's view Id character for character. This in-patient invoice list hides the
        ' fund-transfer and print-invoice actions of the other controllers, along with Save and
        ' SaveAndClose. The out-patient invoice list further down hides the same four actions plus
        ' SaveAndNew.
        If View.Id.Equals("HosptialInPatientRevenueInvoices_ListView") Then

            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferBillsToFund").Active.SetItemValue("MyReson", False)
            ' Writing False into Active removes the button entirely. The status-driven blocks
            ' further down write to Enabled instead, which keeps the button visible but greyed
            ' out.
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of REPORTS_ACTIONS_ViewController).Actions("PrintInvoice").Active.SetItemValue("MyReson", False)

        End If
        ' From here on, most blocks follow one of two patterns. List views drop Save and
        ' SaveAndClose. Detail views drop SaveAndClose and SaveAndNew but keep plain Save.
        If View.Id.Equals("HospitalDonorsInvoices_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' An Or of several Ids applies the same hiding to each of them. Here a donor detail view
        ' and the donor invoice-creation view share one set of hidden actions.
        If View.Id.Equals("HospitalDonorsList_DetailView") Or View.Id.Equals("HospitalDonorsCreateInvoice_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalDonorsCustomers_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' Agreement activation and donor receipt-voucher lists lose both save buttons. The
        ' agreement activation detail view is handled separately below with a different set.
        If View.Id.Equals("RMISAgreementActivation_ListView") Or View.Id.Equals("RMISDonorsReceiptVoucher_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISAgreementActivation_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISAgreementCancellationNote_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalPatientsCustomers_ListView") Or View.Id.Equals("HospitalPayorsCustomers_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' Besides the save actions, this detail view also hides PrintInvoice. That matches the
        ' in-patient invoice list, so printing from REPORTS_ACTIONS_ViewController is unavailable
        ' on both.
        If View.Id.Equals("HosptialInPatientRevenueInvoices2_DetailView") Then

            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of REPORTS_ACTIONS_ViewController).Actions("PrintInvoice").Active.SetItemValue("MyReson", False)


        End If
        If View.Id.Equals("HospitalPayorsList_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalPatientsList_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalStudentsCreateInvoice_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        ' On the insurance receipt-voucher list, TransferReceiptVoucher is hidden together with
        ' SaveAndClose. The out-patient receipt-voucher list further down hides the same transfer
        ' action.
        If View.Id.Equals("RMISHospitalInsuranceReceiptVoucher_ListView") Then

            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferReceiptVoucher").Active.SetItemValue("MyReson", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        If View.Id.Equals("RMISTransferOwnerShip_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' HospitalMembersInvoiceCreation_DetailView is matched again by a later block that hides
        ' SaveAndClose and SaveAndNew and relabels Save. The view therefore gets those changes as
        ' well as the hidden Refresh set here.
        If View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' Three Ids from the students area share this block: a periodic invoice list, an
        ' invoice-creation detail view and a receipt-voucher list.
        If View.Id.Equals("HospitalStudentsPeriodicInvoices_ListView") Or View.Id.Equals("HospitalStudentsCreateInvoices_DetailView") Or View.Id.Equals("RMISStudentsReceiptVoucher_ListView") Then

            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' The three filter-object detail views hide Save, SaveAndClose and Refresh.
        ' RMISHospitalFilterObject_DetailView and RMISFilterObject_DetailView, matched further
        ' down, additionally lose SaveAndNew and New.
        If View.Id.Equals("MembersFilterObject_DetailView") Or View.Id.Equals("StudentsFilterObject_DetailView") Or View.Id.Equals("DonorsFilterObject_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISMembersReceiptVoucher_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' The Id is compared exactly as written, including its "_DetialView" suffix.
        ' NewObjectAction comes from NewObjectViewController, a separate built-in controller, so
        ' it is fetched on its own.
        If View.Id.Equals("HospitalReceiptVoucherStuMemDetail_DetialView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISAgreementCancellationNote1_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)

        End If
        If View.Id.Equals("HospitalStudentsCustomers_ListView") Or View.Id.Equals("HospitalStudentsList_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalMembersCustomers_ListView") Or View.Id.Equals("HospitalMembersCustomers_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalStudentsInvoiceCreation_DetailView") Then

            ' Save stays visible and clickable here, but its caption is replaced by an Arabic text
            ' and its icon by the Action_Paste image. Only how the button looks changes; what it
            ' does is left to DetailViewController.
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Caption = "إنشاء الفواتير"
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).ImageName = "Action_Paste"
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)

        End If
        ' Applies the same caption and image to Save as the students invoice-creation view above.
        ' On this view, Refresh is also hidden, by the earlier block that matches the same Id.
        If View.Id.Equals("HospitalMembersInvoiceCreation_DetailView") Then

            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Caption = "إنشاء الفواتير"
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).ImageName = "Action_Paste"
        End If
        ' Six members-area Ids, list and detail views alike, lose all three save actions.
        If View.Id.Equals("HospitalMembersPeriodicInvoices_ListView") Or View.Id.Equals("RMISMembersReceiptVoucher_ListView") Or View.Id.Equals("MembersHospitalRevenues_ListView") Or View.Id.Equals("MembersSUBREVENUES_ListView") Or View.Id.Equals("MembersREVENUESUBSUB_ListView") Or View.Id.Equals("RMISMembersRevenueInvoices_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISTransferOwnerShip_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If

        ' The customer and reading-note detail views keep plain Save but lose SaveAndClose and
        ' SaveAndNew.
        If View.Id.Equals("HospitalCreateInvoice_DetailView") Or View.Id.Equals("BIS_CHANGE_READING_NOTE_DetailView") Or View.Id.Equals("BIS_CUSTOMER_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("BIS_CHANGE_READING_NOTE_ListView") Or View.Id.Equals("BIS_CUSTOMER2_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISFundTransaction_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' Uses the same save set as the fund-transaction list and also hides TransferBillsToFund.
        ' The in-patient and out-patient invoice lists hide that same transfer action.
        If View.Id.Equals("RMISInsuranceHospitalInvoices_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferBillsToFund").Active.SetItemValue("MyReson", False)
        End If
        ' The request list hides New as well as the three save actions, so this code offers no way
        ' to create a request from the list.
        If View.Id.Equals("RequestList_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)

        End If
        ' On the request detail view, New is hidden but plain Save stays.
        If View.Id.Equals("tblRMISRequests_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)

        End If
        ' The Id uses the "_DetialView" suffix exactly as written, so Equals matches only that
        ' spelling.
        If View.Id.Equals("HospitalReceiptVoucherDetail_DetialView") Then

            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)

        End If
        ' This filter detail view hides the broadest set in the method: all three save actions,
        ' New and Refresh.
        If View.Id.Equals("RMISHospitalFilterObject_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        If View.Id.Equals("RMISFundTransaction_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HosptialOutPatientRevenueInvoices_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HospitalOutPatientReceiptVoucher_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("HosptialOutPatientRevenueInvoices_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            ' These two lines hide the same CreateReceiptVoucherController and
            ' REPORTS_ACTIONS_ViewController actions that the in-patient invoice list hides.
            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferBillsToFund").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of REPORTS_ACTIONS_ViewController).Actions("PrintInvoice").Active.SetItemValue("MyReson", False)
        End If
        If View.Id.Equals("HospitalOutPatientReceiptVoucher_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            ' Hides TransferReceiptVoucher here as on the insurance receipt-voucher list. This
            ' out-patient list also loses SaveAndNew and Save.
            Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferReceiptVoucher").Active.SetItemValue("MyReson", False)

        End If
        If View.Id.Equals("RMISCustomerBalanceDistributionH_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISCustomerBalanceDistributionH_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)

        End If
        If View.Id.Equals("tblRMISDebitNoteH_ListView") Or View.Id.Equals("CreditNote_ListView") Or View.Id.Equals("tblRMISRevenueInvoiceH_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' The debit-note detail view removes SaveAndClose and SaveAndNew, then sets
        ' TransferDebitNote's Enabled entry from the note's status.
        If View.Id.Equals("tblRMISDebitNoteH_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)

            ' The current object is expected to be a tblRMISDebitNoteH with
            ' tblConfRMISDebitNoteStatus set. The status is read once, when the view activates,
            ' and is not re-read if it changes while the view stays open.
            Dim SV As RMISSystem.Module.tblRMISDebitNoteH = TryCast(View.CurrentObject, RMISSystem.Module.tblRMISDebitNoteH)
            ' Status SerialNo 0 enables TransferDebitNote; any other value, for example 1,
            ' disables it with the same key. Because both branches write the same key, each
            ' activation overwrites the previous value.
            If SV.tblConfRMISDebitNoteStatus.SerialNo = 0 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferDebitNote").Enabled.SetItemValue("MyReson", True)
            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferDebitNote").Enabled.SetItemValue("MyReson", False)
            End If

        End If
        ' RMISCancellationNoteH_RMISDBDetails_ListView is matched by three separate blocks.
        ' Together they hide New and Delete and write True Enabled entries for Link and Unlink.
        If View.Id = "RMISCancellationNoteH_RMISDBDetails_ListView" Then
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)

        End If
        If View.Id.Equals("RMISFilterObject_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' Delete is hidden here under the "myReason" key. New was hidden for the same view just
        ' above.
        If View.Id.Equals("RMISCancellationNoteH_RMISDBDetails_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' The balance-distribution details list hides both New and Delete, so rows cannot be added
        ' or removed from it through these built-in actions.
        If View.Id.Equals("RMISCustomerBalanceDistributionH_RMISDBDetails_ListView") Then
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If

        If View.Id.Equals("RMISCancellationNoteH_RMISDBDetails_ListView") Then
            ' These True entries only stop this key from disabling Link and Unlink. Either action
            ' still stays disabled if any other entry in its Enabled list is False.
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.LinkUnlinkController).LinkAction.Enabled.SetItemValue("MyReson", True)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.LinkUnlinkController).UnlinkAction, DevExpress.ExpressApp.Actions.SimpleAction).Enabled.SetItemValue("MyReson", True)
        End If
        ' Buttons_ViewController's SaveAction is hidden on every view except the two BIS edit
        ' detail views. A later block writes the same "MyReson" entry back to True for those two,
        ' so the entry is rewritten at every activation.
        If View.Id <> "BIS_EDIT_READING_NOTE_DetailView" And View.Id <> "BIS_EDIT_COUNTER_DetailView" Then
            Frame.GetController(Of Buttons_ViewController).Actions("SaveAction").Active.SetItemValue("MyReson", False)

        End If
        ' Decides whether the revenue invoice can be cancelled, using its status SerialNo and
        ' EnumProperty. The current object must be a tblRMISRevenueInvoiceH with a status set.
        If View.Id.Equals("RMIS_REVENUEINVOICEH_DetailView") Then

            Dim SV As RMISSystem.Module.tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, RMISSystem.Module.tblRMISRevenueInvoiceH)
            ' Statuses 1, 2 and 3 disable CancelRevenueInvoice. Status 4 disables it only when
            ' EnumProperty is 2 or 3; otherwise the Else branch enables it. For example, SerialNo
            ' 4 with EnumProperty 1 enables the action, and SerialNo 0 with any EnumProperty also
            ' enables it.
            If SV.tblConfRMISRevenueInvoiceStatus.SerialNo = 2 Or SV.tblConfRMISRevenueInvoiceStatus.SerialNo = 3 Or SV.tblConfRMISRevenueInvoiceStatus.SerialNo = 1 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("CancelRevenueInvoice").Enabled.SetItemValue("MyReson", False)
            ElseIf SV.tblConfRMISRevenueInvoiceStatus.SerialNo = 4 And (SV.EnumProperty = 3 Or SV.EnumProperty = 2) Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("CancelRevenueInvoice").Enabled.SetItemValue("MyReson", False)
            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("CancelRevenueInvoice").Enabled.SetItemValue("MyReson", True)
            End If
        End If
        ' The credit-note detail view hides SaveAndClose and SaveAndNew. CancelCreditNote is then
        ' enabled only for status SerialNo 0. The same Id is matched again further down for
        ' TransferCreditNote.
        If View.Id.Equals("tblRMISCreditNoteH_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)

            Dim SV As RMISSystem.Module.tblRMISCreditNoteH = TryCast(View.CurrentObject, RMISSystem.Module.tblRMISCreditNoteH)
            ' With SerialNo 0, CancelCreditNote's entry is True; any other status, such as 2,
            ' makes it False. The status is read once per activation.
            If SV.tblConfRMISCreditNoteStatus.SerialNo = 0 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("CancelCreditNote").Enabled.SetItemValue("MyReson", True)
            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("CancelCreditNote").Enabled.SetItemValue("MyReson", False)

            End If


        End If
        ' On the two edit views, this block writes True to SaveAction's Active under "myReason"
        ' and to the Actions("SaveAction") entry under "MyReson". It also writes True to Enabled
        ' under "myReason". On every other view, Enabled under "myReason" is set False, so both
        ' branches keep that entry current at each activation.
        If View.Id.Equals("BIS_EDIT_READING_NOTE_DetailView") Or View.Id.Equals("BIS_EDIT_COUNTER_DetailView") Then
            Frame.GetController(Of Buttons_ViewController).SaveAction.Active.SetItemValue("myReason", True)
            Frame.GetController(Of Buttons_ViewController).Actions("SaveAction").Active.SetItemValue("MyReson", True)
            Frame.GetController(Of Buttons_ViewController).SaveAction.Enabled.SetItemValue("myReason", True)
        Else
            Frame.GetController(Of Buttons_ViewController).SaveAction.Enabled.SetItemValue("myReason", False)

        End If
        ' On the counter edit view, DetailViewController's Save trio is hidden, while the
        ' Buttons_ViewController save was just turned on above. This code leaves the custom save
        ' as the save button it enables there.
        If View.Id.Equals("BIS_EDIT_COUNTER_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' The students-members detail view keeps Save but gives it the Arabic caption. Its image
        ' is Action_SingleChoiceAction rather than the Action_Paste used on the invoice-creation
        ' views.
        If View.Id.Equals("HospitalStudentsMembers_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Caption = "إنشاء الفواتير"
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).ImageName = "Action_SingleChoiceAction"

        End If
        ' The municipal receipt-voucher detail view and the general receipt-voucher list both lose
        ' Save and SaveAndClose. The detail view also gets a status check for
        ' ReverseReceiptVoucher below.
        If View.Id.Equals("RMISReceiptVoucherHMunic_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("RMISReceiptVoucherH_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If

        ' Only status SerialNo 0 on the current RMISReceiptVoucherH enables ReverseReceiptVoucher;
        ' for example, status 1 disables it. The object must have tblConfRMISReceiptVoucherStatus
        ' set.
        If View.Id.Equals("RMISReceiptVoucherHMunic_DetailView") Then
            Dim SV As RMISSystem.Module.RMISReceiptVoucherH = TryCast(View.CurrentObject, RMISSystem.Module.RMISReceiptVoucherH)
            If SV.tblConfRMISReceiptVoucherStatus.SerialNo = 0 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("ReverseReceiptVoucher").Enabled.SetItemValue("MyReson", True)

            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("ReverseReceiptVoucher").Enabled.SetItemValue("MyReson", False)
            End If

        End If
        ' Second block for RMIS_REVENUEINVOICEH_DetailView. It adds the SaveAndClose/SaveAndNew
        ' hiding and the AcceptBill state to the CancelRevenueInvoice decision above.
        If View.Id.Equals("RMIS_REVENUEINVOICEH_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            Dim SV As RMISSystem.Module.tblRMISRevenueInvoiceH = TryCast(View.CurrentObject, RMISSystem.Module.tblRMISRevenueInvoiceH)
            ' AcceptBill is clickable only for status 0. Combined with the cancel rule: SerialNo 0
            ' enables both actions, SerialNo 4 with EnumProperty 1 enables only cancel, and
            ' SerialNo 2 disables both.
            If SV.tblConfRMISRevenueInvoiceStatus.SerialNo = 0 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("AcceptBill").Enabled.SetItemValue("MyReson", True)

            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("AcceptBill").Enabled.SetItemValue("MyReson", False)
            End If
        End If
        ' The agreements list hides all three save actions and Delete, so these built-in actions
        ' cannot edit or delete agreements here.
        If View.Id.Equals("BILLING_CUSTOMERS_AGREEMENTS_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' The cycles detail view and the electricity and water reading lists hide several
        ' Buttons_ViewController actions and READINGS_REPORT. Actions(...) looks up by action Id,
        ' so strings such as "TranferToFund" must match the declared Id exactly.
        If View.Id.Equals("BIS_CYCLES_DetailView") Or View.Id.Equals("BILLING_ELECTRICITY_READINGS_ListView") Or View.Id.Equals("BILLING_WATER_READINGS_ListView") Then
            Frame.GetController(Of Buttons_ViewController).Actions("CloseAction").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("BillsAction").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("TransferAction").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("TranferToFund").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of REPORTS_ACTIONS_ViewController).Actions("READINGS_REPORT").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)

        End If
        ' An If/ElseIf/Else, unlike the surrounding blocks. The two cycle LIST views and
        ' BIS_CYCLES_DetailView hide CreateBill and CombineReadings. Every other view writes True
        ' to the same key, so these two actions are re-shown when the controller activates for any
        ' other view.
        If View.Id.Equals("BILLING_ELECTRICITY_CYCLES_LIST_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_LIST_ListView") Then
            Frame.GetController(Of Buttons_ViewController).Actions("BillsAction").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of REPORTS_ACTIONS_ViewController).Actions("READINGS_REPORT").Active.SetItemValue("MyReson", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of Buttons_ViewController).Actions("CreateBill").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("CombineReadings").Active.SetItemValue("MyReson", False)
        ElseIf View.Id.Equals("BIS_CYCLES_DetailView") Then
            Frame.GetController(Of Buttons_ViewController).Actions("CreateBill").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("CombineReadings").Active.SetItemValue("MyReson", False)
        Else
            ' This branch also covers the two CYCLES_ListView Ids. There the actions stay active,
            ' and CycleChanged later decides whether they are enabled.
            Frame.GetController(Of Buttons_ViewController).Actions("CreateBill").Active.SetItemValue("MyReson", True)
            Frame.GetController(Of Buttons_ViewController).Actions("CombineReadings").Active.SetItemValue("MyReson", True)
        End If
        ' The create-readings detail view hides all save actions, Delete and BillsAction. New is
        ' left untouched.
        If View.Id.Equals("BIS_CREATE_READINGS_DetailView") Then
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of Buttons_ViewController).Actions("BillsAction").Active.SetItemValue("MyReson", False)
        End If
        ' On the two cycle lists (not the _LIST_ ones), the transfer, fund-transfer and close
        ' actions are hidden. The EditReading block below activates EditReading on the same two
        ' views and subscribes CycleChanged.
        If View.Id.Equals("BILLING_ELECTRICITY_CYCLES_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_ListView") Then
            Frame.GetController(Of Buttons_ViewController).Actions("TransferAction").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("TranferToFund").Active.SetItemValue("MyReson", False)
            Frame.GetController(Of Buttons_ViewController).Actions("CloseAction").Active.SetItemValue("MyReson", False)
        End If
        ' On the two cycle LIST views, the selected row drives CloseAction, TransferAction and
        ' TranferToFund through CycleListRowChanged. The handler only changes Enabled and leaves the
        ' Active state set above as it is.
        If View.Id.Equals("BILLING_ELECTRICITY_CYCLES_LIST_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_LIST_ListView") Then
            AddHandler View.SelectionChanged, AddressOf CycleListRowChanged
        End If
        ' BILLING_WATER_CYCLES_ListView is also in the EditReading block below. That view
        ' therefore runs both CreateReadingsRowChanged and CycleChanged on each selection change.
        If View.Id.Equals("BILLING_ELECTRICITY_CREATE_READINGS_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_ListView") Then
            AddHandler View.SelectionChanged, AddressOf CreateReadingsRowChanged
        End If
        ' On the readings list, ReadingRowChanged copies the first selected reading into the
        ' shared Reading fields at each selection change.
        If View.Id.Equals("BILLING_READINGS_ListView") Then
            AddHandler View.SelectionChanged, AddressOf ReadingRowChanged
        End If
        ' The reading-note edit view drops the DetailViewController save trio. The
        ' Buttons_ViewController save was enabled for this view above.
        If View.Id.Equals("BIS_EDIT_READING_NOTE_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        ' EditReading is active only on the two cycle lists. Because both branches write the
        ' "MyReson" key, each activation overwrites what the previous view set. CycleChanged then
        ' controls its Enabled state from the selected cycle.
        If View.Id.Equals("BILLING_ELECTRICITY_CYCLES_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_ListView") Then
            Frame.GetController(Of Buttons_ViewController).Actions("EditReading").Active.SetItemValue("MyReson", True)
            AddHandler View.SelectionChanged, AddressOf CycleChanged
        Else
            Frame.GetController(Of Buttons_ViewController).Actions("EditReading").Active.SetItemValue("MyReson", False)

        End If
        If View.Id.Equals("Billing_Currencies_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        ' Settings and history lists, plus the two cycle lists, hide Delete under "myReason". For
        ' the bill-constants association list, Delete is managed row by row by
        ' BillConstantRowChanged under a different key.
        If View.Id.Equals("BILLING_DISCOUNT_TYPES_ListView") Or View.Id.Equals("BILLING_BIS_CONSUMPTION_TYPES_ListView") Or View.Id.Equals("BILLING_BIS_COUNTERS_STATUS_ListView") Or View.Id.Equals("BILLING_SERVICES_SETTINGS_ListView") Or View.Id.Equals("BILLING_BIS_BILL_CONSTANTS_ListView") Or View.Id.Equals("BILLING_BIS_CONSUMPTION_SEGMENTS_ListView") Or View.Id.Equals("BILLING_CONSUMPTION_SEGMENT_HISTORY_ListView") Or View.Id.Equals("BILLING_ELECTRICITY_CYCLES_ListView") Or View.Id.Equals("BILLING_WATER_CYCLES_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("CreateBills_DetailView") Or View.Id.Equals("SATRTING_NOTE_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        ' On the bill constants association list, each selection change runs BillConstantRowChanged,
        ' which guards one constant row against deletion and editing.
        If View.Id.Equals("BILLING_BIS_BILL_CONSTANTS_ASSOCIATION_ListView") Then
            AddHandler View.SelectionChanged, AddressOf BillConstantRowChanged

        End If
        ' Two history lists lose Save and SaveAndClose.
        ' BILLING_CONSUMPTION_SEGMENT_HISTORY_ListView also matched the Delete block above, so it
        ' loses Delete too.
        If View.Id.Equals("BILLING_BILL_CONSTANTS_HISTORY_ListView") Or View.Id.Equals("BILLING_CONSUMPTION_SEGMENT_HISTORY_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
        End If
        If View.Id.Equals("Municipilities_DetailView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndNewAction.Active.SetItemValue("myReason", False)
        End If
        ' Second check on the credit-note detail view. TransferCreditNote is enabled only when
        ' SaveVal is 1 and the status SerialNo is 0.
        If View.Id.Equals("tblRMISCreditNoteH_DetailView") Then

            Dim SV As RMISSystem.Module.tblRMISCreditNoteH = TryCast(View.CurrentObject, RMISSystem.Module.tblRMISCreditNoteH)
            ' If SaveVal is not 1, the action is disabled whatever the status is. For example,
            ' SaveVal 0 with status 0 disables it, while SaveVal 1 with status 0 enables it.
            If SV.SaveVal = 1 Then
                If SV.tblConfRMISCreditNoteStatus.SerialNo = 0 Then
                    Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", True)
                Else
                    Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", False)

                End If
            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", False)

            End If


        End If
        ' The starting-note list hides Save and SaveAndClose. StartingNoteRowChanged then enables
        ' or disables the transfer and lock actions for each selected note.
        If View.Id.Equals("STARTING_NOTE_ListView") Then
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAndCloseAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DetailViewController).SaveAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("myReason", False)
            AddHandler View.SelectionChanged, AddressOf StartingNoteRowChanged
        End If

    End Sub

    ''' <summary>
    ''' RemoveHandler on a delegate that was never added does nothing in VB, so all six handlers can
    ''' be removed whatever view was active. This runs before the base deactivation, and a handler
    ''' added in one activation does not survive into the next.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.SelectionChanged, AddressOf CycleListRowChanged
        RemoveHandler View.SelectionChanged, AddressOf CreateReadingsRowChanged
        RemoveHandler View.SelectionChanged, AddressOf ReadingRowChanged
        RemoveHandler View.SelectionChanged, AddressOf CycleChanged
        RemoveHandler View.SelectionChanged, AddressOf BillConstantRowChanged
        RemoveHandler View.SelectionChanged, AddressOf StartingNoteRowChanged
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Runs on each selection change of the two cycle LIST views. It turns the first selected
    ''' BIS_CYCLES row's status flags into Enabled entries for the close and transfer actions.
    ''' </summary>
    Private Sub CycleListRowChanged(sender As Object, e As EventArgs)

        Dim gridListEditor As DevExpress.ExpressApp.Win.Editors.GridListEditor = TryCast(CType(View, DevExpress.ExpressApp.ListView).Editor, DevExpress.ExpressApp.Win.Editors.GridListEditor)
        Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = If(gridListEditor IsNot Nothing, gridListEditor.GridView, Nothing)
        Dim GridControl As DevExpress.XtraGrid.GridControl = CType(TryCast(View, DevExpress.ExpressApp.ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
        Dim FocusedView As DevExpress.XtraGrid.Views.Grid.GridView = CType(GridControl.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)

        ' With an empty selection, nothing is written, and the three actions keep the Enabled
        ' state left by the previously selected row.
        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then


            ' Only SelectedObjects(0) is examined, so in a multi-row selection the first row
            ' decides. CSTATUS text "c" disables CloseAction; anything else enables it.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).CSTATUS.ToString() = "c" Then

                Frame.GetController(Of Buttons_ViewController).Actions("CloseAction").Enabled.SetItemValue("MyReson", False)

            Else

                Frame.GetController(Of Buttons_ViewController).Actions("CloseAction").Enabled.SetItemValue("MyReson", True)


            End If

            ' A TRANSFERVal of "t" disables TransferAction. For example, a row with CSTATUS "c",
            ' TRANSFERVal "t" and TRANSFER_TO_FUND "f" leaves only TranferToFund enabled among the
            ' three.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).TRANSFERVal.ToString() = "t" Then

                Frame.GetController(Of Buttons_ViewController).Actions("TransferAction").Enabled.SetItemValue("MyReson", False)

            Else

                Frame.GetController(Of Buttons_ViewController).Actions("TransferAction").Enabled.SetItemValue("MyReson", True)


            End If

            ' TRANSFER_TO_FUND works the same way for TranferToFund. ToString requires the field
            ' to be non-null.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).TRANSFER_TO_FUND.ToString() = "t" Then

                Frame.GetController(Of Buttons_ViewController).Actions("TranferToFund").Enabled.SetItemValue("MyReson", False)

            Else

                Frame.GetController(Of Buttons_ViewController).Actions("TranferToFund").Enabled.SetItemValue("MyReson", True)


            End If

        End If

    End Sub
    ''' <summary>
    ''' Public Shared, so there is one copy per application domain, readable from anywhere.
    ''' Whichever controller instance handled the most recent selection overwrites these fields, and
    ''' they keep their values after the view closes.
    ''' </summary>
    Public Shared CRVal As Guid
    Public Shared SerType As Guid

    Public Shared PartNo As Integer
    Public Shared status As Char

    ''' <summary>
    ''' Copies the first selected create-readings row into CRVal, PartNo, status and SerType on each
    ''' selection change. It is subscribed on BILLING_ELECTRICITY_CREATE_READINGS_ListView and
    ''' BILLING_WATER_CYCLES_ListView.
    ''' </summary>
    Private Sub CreateReadingsRowChanged(sender As Object, e As EventArgs)

        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then
            ' If the first selected object is not a BIS_CREATE_READINGS, TryCast yields Nothing,
            ' and the four shared fields keep the values from the last matching row.
            If Not IsNothing(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CREATE_READINGS)) Then

                CRVal = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CREATE_READINGS).Oid
                PartNo = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CREATE_READINGS).PARTICIPATION_NO
                status = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CREATE_READINGS).PSTATUS
                ' SERVICE_TYPE must be set on the row, because its Oid is read directly.
                SerType = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CREATE_READINGS).SERVICE_TYPE.Oid


            End If

        End If

    End Sub
    ''' <summary>
    ''' Hold the last reading selected on BILLING_READINGS_ListView. Like the fields above, they are
    ''' shared and overwritten by the most recent selection.
    ''' </summary>
    Public Shared ReadingOid As Guid
    Public Shared AgreementOid As Guid
    Public Shared Customer As Guid
    Public Shared PreReading As Decimal

    ''' <summary>
    ''' On each non-empty selection, the first row is cast to BIS_READINGS. The handler stores its
    ''' Oid and the Oids of its AGREEMENT_NO and CUSTOMERS. PreReading receives the row's
    ''' CURRENT_READING value.
    ''' </summary>
    Private Sub ReadingRowChanged(sender As Object, e As EventArgs)

        ' An empty selection writes nothing, so the fields still describe the previously selected
        ' reading.
        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then

            ReadingOid = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_READINGS).Oid
            AgreementOid = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_READINGS).AGREEMENT_NO.Oid
            Customer = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_READINGS).CUSTOMERS.Oid
            PreReading = TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_READINGS).CURRENT_READING
        End If

    End Sub
    Private Sub loaded(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ControlsCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        DevExpress.XtraEditors.XtraMessageBox.Show(" ControlsCreated")
    End Sub
    ''' <summary>
    ''' Subscribed on the two CYCLES_ListView Ids. It locks or unlocks the bill, reading-combination
    ''' and edit-reading actions based on whether the first selected cycle is closed.
    ''' </summary>
    Private Sub CycleChanged(ByVal sender As Object, ByVal e As EventArgs)

        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then


            ' CSTATUS "c" writes False to the Enabled entries of BillsAction, CreateBill,
            ' CombineReadings and EditReading. Any other status writes True to all four, so
            ' selecting an open cycle after a closed one re-enables them.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_CYCLES).CSTATUS.ToString() = "c" Then
                Frame.GetController(Of Buttons_ViewController).Actions("BillsAction").Enabled.SetItemValue("MyReson", False)
                Frame.GetController(Of Buttons_ViewController).Actions("CreateBill").Enabled.SetItemValue("MyReson", False)
                Frame.GetController(Of Buttons_ViewController).Actions("CombineReadings").Enabled.SetItemValue("MyReson", False)
                Frame.GetController(Of Buttons_ViewController).Actions("EditReading").Enabled.SetItemValue("MyReson", False)

            Else
                Frame.GetController(Of Buttons_ViewController).Actions("BillsAction").Enabled.SetItemValue("MyReson", True)
                Frame.GetController(Of Buttons_ViewController).Actions("CreateBill").Enabled.SetItemValue("MyReson", True)
                Frame.GetController(Of Buttons_ViewController).Actions("CombineReadings").Enabled.SetItemValue("MyReson", True)
                Frame.GetController(Of Buttons_ViewController).Actions("EditReading").Enabled.SetItemValue("MyReson", True)

            End If
        End If


    End Sub
    ''' <summary>
    ''' Runs on each selection change of the bill-constants association list. It resets Delete, then
    ''' protects the one constant row whose NativeName equals the fixed Arabic text.
    ''' </summary>
    Private Sub BillConstantRowChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then
            ' Delete is first made active under "MyReson", so moving from the protected row to any
            ' other row brings it back. The "myReason" entry written in OnActivated is separate
            ' and not touched here.
            CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("MyReson", True)
            ' A row with NativeName set to Nothing is skipped, because calling Equals on it would
            ' fail. Such a row keeps the Delete state just set to True.
            If Not IsNothing(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_BILL_CONSTANTS).NativeName) Then
                If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_BILL_CONSTANTS).NativeName.Equals("أثمان إستهلاك") Then
                    CType(Frame.GetController(Of DevExpress.ExpressApp.SystemModule.DeleteObjectsViewController).DeleteAction, DevExpress.ExpressApp.Actions.SimpleAction).Active.SetItemValue("MyReson", False)

                    ' The grid control behind the list editor gives access to its focused
                    ' GridView, whose ShowingEditor event can veto in-cell editing.
                    Dim GridControl As DevExpress.XtraGrid.GridControl = CType(TryCast(View, DevExpress.ExpressApp.ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
                    Dim FocusedView As DevExpress.XtraGrid.Views.Grid.GridView = CType(GridControl.FocusedView, DevExpress.XtraGrid.Views.Grid.GridView)
                    ' Removing before adding keeps exactly one subscription, even when the
                    ' protected row is selected many times. The handler stays attached after
                    ' another row is selected, and Editor re-checks the selection itself.
                    RemoveHandler CType(FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView).ShowingEditor, AddressOf Editor
                    AddHandler CType(FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView).ShowingEditor, AddressOf Editor
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Handles ShowingEditor on the focused grid view. It looks at the first selected object, not
    ''' the cell being edited, and uses the same NativeName comparison as BillConstantRowChanged.
    ''' </summary>
    Private Sub Editor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then
            If Not IsNothing(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_BILL_CONSTANTS).NativeName) Then
                If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), BIS_BILL_CONSTANTS).NativeName.Equals("أثمان إستهلاك") Then
                    ' Cancelling ShowingEditor stops the in-place editor from opening, so grid
                    ' cells cannot be edited while the protected constant is selected.
                    e.Cancel = True

                End If
            End If

        End If

    End Sub
    Private Sub changedCreditNote(ByVal sender As Object, ByVal e As System.EventArgs)
        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then
            If Not IsNothing(TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.tblRMISCreditNoteH).tblConfRMISCreditNoteStatus) Then

                If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.tblRMISCreditNoteH).tblConfRMISCreditNoteStatus.SerialNo = 0 Then
                    Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", True)
                Else
                    Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", False)

                End If
            End If

        End If

    End Sub
    Private Sub ObjChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.NewObjectViewController).NewObjectAction.Active.SetItemValue("myReason", False)

        End If
    End Sub
    ''' <summary>
    ''' Runs on selection changes of STARTING_NOTE_ListView. It maps the first selected note's
    ''' status SerialNo onto the Enabled entries of TransStartingNote and LockAction, both under
    ''' "MyReson".
    ''' </summary>
    Private Sub StartingNoteRowChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects.Count <> 0 Then

            ' Statuses 0 and 2 disable TransStartingNote. Worked through both checks: 0 gives
            ' transfer off and lock on, 1 gives transfer on and lock off, 2 disables both, and 3
            ' enables both.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.RMIS_STARTING_NOTE_H).tblConfRMISStartingNoteStatus.SerialNo = 0 Or TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.RMIS_STARTING_NOTE_H).tblConfRMISStartingNoteStatus.SerialNo = 2 Then
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransStartingNote").Enabled.SetItemValue("MyReson", False)

            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("TransStartingNote").Enabled.SetItemValue("MyReson", True)
            End If
            ' Statuses 1 and 2 disable LockAction. The row must be an RMIS_STARTING_NOTE_H with
            ' tblConfRMISStartingNoteStatus set, since the status is read without a Nothing check.
            If TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.RMIS_STARTING_NOTE_H).tblConfRMISStartingNoteStatus.SerialNo = 1 Or TryCast(TryCast(View, DevExpress.ExpressApp.ListView).SelectedObjects(0), RMISSystem.Module.RMIS_STARTING_NOTE_H).tblConfRMISStartingNoteStatus.SerialNo = 2 Then

                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("LockAction").Enabled.SetItemValue("MyReson", False)

            Else
                Frame.GetController(Of RMISSystem.Module.CreateReceiptVoucherController).Actions("LockAction").Enabled.SetItemValue("MyReson", True)
            End If

        End If
    End Sub
End Class
