' Drives a staged status workflow for the detail views of ten voucher kinds, from complex receipts
' to bank vouchers, through one shared set of simple actions. On activation, DeactiveActions first
' resets every workflow action under the key "Status". CheckPermissionForActions then enables the
' one stage action the voucher's status allows, shows InvertVoucher where reversal is offered and
' locks the form once SerialNo is positive. For the views it handles, a stage handler checks the
' current month's flag for that kind in OpenedClosedMonths, stamps LUUser and LUDate, commits, and
' runs the PostGLDocs stored procedure on a separate object space's session, passing the voucher
' Oid and a kind name. The voucher is then reloaded, and some handlers offer to print or preview
' the default ReportAll report filtered to its SerialNo. InvertVoucher only flags the voucher with
' UnderInvert and commits.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Layout
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.CloneObject

Partial Class ctrDocStatus
    Inherits ViewController(Of DetailView)

    ''' <summary>
    ''' Not read or written anywhere in this file.
    ''' </summary>
    Private NAME_PROPERTY_EDITOR As DevExpress.ExpressApp.Editors.PropertyEditor

    ''' <summary>
    ''' Builds the designer actions, then registers them with XAF. Without RegisterActions the
    ''' actions in components would never show on the detail view.
    ''' </summary>
    Public Sub New()
        ' The ViewController(Of DetailView) base constructor runs first and limits the controller
        ' to detail views. View in every method below is therefore a DetailView, whatever voucher
        ' type it shows, and the handlers only have to tell the kinds apart by view id.
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        Me.RegisterActions(Me.components)
    End Sub

    ''' <summary>
    ''' Turns on the single workflow action allowed for the voucher's current status and makes the
    ''' form read-only once the voucher has a positive SerialNo. It only ever sets values to True,
    ''' so it depends on DeactiveActions having reset every action first. View ids here are matched
    ''' only in their full "FundAccountingSys.Module." form, while the update handlers also accept
    ''' the short form.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        ' The first matching id wins. Here ids are compared in full, such as
        ' "FundAccountingSys.Module.tblReceiptH_DetailView". A detail view whose id matches none
        ' of the ten branches keeps every stage action disabled from DeactiveActions, and its
        ' AllowEdit is left untouched, though Refresh and LoadModel at the end still run for it.
        If (View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView")) Then
            ' View.CurrentObject is typed Object, and assigning it to a typed variable without
            ' CType converts at run time, so another object type throws InvalidCastException here.
            ' A Nothing current object passes this line and fails on the status read below with a
            ' NullReferenceException.
            Dim CurrentObject As tblComplexReceiptH = View.CurrentObject

            ' Status SerialNo 0 allows Audit, 1 allows Transmit and 2 allows Approve. Any other
            ' status value leaves every stage action disabled.
            If CurrentObject.tblConfComplexReceiptStatus.SerialNo = 0 Then
                ' Stage actions are driven through Enabled, so they show greyed out. InvertVoucher
                ' is driven through Active, so it is shown or hidden. Both lists use the key
                ' "Status", which means each call replaces the value DeactiveActions wrote under
                ' that key.
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfComplexReceiptStatus.SerialNo = 1 Then
                ' At status 1 the only stage offered is Transmit. Audit and Approve keep the False
                ' their Enabled lists got during the reset, so the user cannot jump straight from
                ' status 1 to approval on this view.
                Transmit.Enabled.SetItemValue("Status", True)
                ' For complex receipts, reversal is offered from status 1 onward, not only at the
                ' final stage.
                InvertVoucher.Active.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfComplexReceiptStatus.SerialNo = 2 Then
                ' Example: a complex receipt at status 2 with SerialNo 15 leaves this method with
                ' Approve enabled, InvertVoucher active and AllowEdit False, while Audit and
                ' Transmit stay greyed out.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            ' A positive SerialNo locks the form. Zero or negative keeps it editable. The designer
            ' gives the stage actions the target criteria "SerialNo < 0", so they apply only while
            ' SerialNo is negative.
            If CurrentObject.SerialNo > 0 Then
                ' The read-only switch is written to the view's model node, not to the voucher. It
                ' is set again, True or False, on every activation, so a lock from an earlier
                ' voucher shown under this view id never carries over to the next one.
                View.Model.AllowEdit = False
                ' Only the complex receipt branch also shows InvertVoucher for any positive
                ' SerialNo. In the other branches, InvertVoucher depends on the status value
                ' alone.
                InvertVoucher.Active.SetItemValue("Status", True)
            Else
                ' Example: a complex receipt with SerialNo 0, or with SerialNo -2, stays editable.
                ' Any SerialNo of 1 or more makes it read-only and also shows InvertVoucher
                ' through the line above.
                View.Model.AllowEdit = True
            End If
        ElseIf (View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView")) Then
            ' Complex payments follow the same three-stage pattern as complex receipts but read
            ' tblConfComplexPaymentStatus. Unlike complex receipts, a positive SerialNo alone does
            ' not bring InvertVoucher back here. Only the status value decides that.
            Dim CurrentObject As tblComplexPaymentH = View.CurrentObject

            ' A status reference of Nothing throws here before any action is turned on. The status
            ' object's SerialNo is the only field used to choose which stage action to enable.
            If CurrentObject.tblConfComplexPaymentStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfComplexPaymentStatus.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
                ' Like complex receipts, complex payments offer reversal from status 1.
                InvertVoucher.Active.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfComplexPaymentStatus.SerialNo = 2 Then
                ' Example: a complex payment at status 2 with SerialNo 0 gets Approve enabled and
                ' InvertVoucher shown, yet the form stays editable, because the lock below tests
                ' the voucher's own SerialNo and not its status.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            ' Example: status 0 with SerialNo 8 gives Audit enabled, InvertVoucher hidden and the
            ' form read-only. Status and SerialNo are tested independently of each other.
            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView" Then
            ' From this branch on, ids are compared with = instead of Equals. Under VB's default
            ' binary string comparison, both need an exact, case-sensitive match of the full id.
            Dim CurrentObject As tblObligationsH = View.CurrentObject

            ' Obligations read tblConfObligationStatus. Status 0 gives Audit, 1 gives Transmit and
            ' 2 gives Approve, with InvertVoucher at both 1 and 2. Any other status value enables
            ' no stage action.
            If CurrentObject.tblConfObligationStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfObligationStatus.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
                ' Obligations also offer reversal from status 1.
                InvertVoucher.Active.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfObligationStatus.SerialNo = 2 Then
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            ' Example: an obligation at status 1 with SerialNo 4 ends with Transmit enabled,
            ' InvertVoucher shown and the form locked against edits.
            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView" Then
            ' Sales invoices read tblConfSalesInvoiceStatus and share the three-stage pattern.
            ' Unlike obligations, only status 2 shows InvertVoucher.
            Dim CurrentObject As tblSalesInvoiceH = View.CurrentObject

            If CurrentObject.tblConfSalesInvoiceStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfSalesInvoiceStatus.SerialNo = 1 Then
                ' Sales invoices offer reversal only at status 2, not at status 1.
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfSalesInvoiceStatus.SerialNo = 2 Then
                ' Example: a sales invoice at status 2 with SerialNo 0 has Approve enabled and
                ' InvertVoucher visible while its fields stay editable.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            ' The lock works as for the other kinds. A SerialNo of 1 or more sets AllowEdit False,
            ' and zero or any negative value sets it True.
            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView" Then
            ' Plain receipts read tblConfReceiptStatus. Unlike complex receipts, neither status 1
            ' nor a positive SerialNo shows InvertVoucher for them.
            Dim CurrentObject As tblReceiptH = View.CurrentObject

            If CurrentObject.tblConfReceiptStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfReceiptStatus.SerialNo = 1 Then
                ' Plain receipts offer reversal only at status 2.
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfReceiptStatus.SerialNo = 2 Then
                ' Example: a receipt at status 2 with SerialNo 9 gets Approve enabled,
                ' InvertVoucher shown and a read-only form.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Then
            ' Payments read tblConfPaymentStatus. They are the only kind here whose status can
            ' turn on TransmitPayment or AcceptPayment. On every other view those two stay
            ' disabled after the reset.
            Dim CurrentObject As tblPaymentH = View.CurrentObject

            If CurrentObject.tblConfPaymentStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfPaymentStatus.SerialNo = 1 Then
                ' Status 1 offers Transmit. Transmit_Execute posts payments without the print
                ' prompt and then disables the stage actions again.
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfPaymentStatus.SerialNo = 2 Then
                ' Payments have five stages: 0 Audit, 1 Transmit, 2 TransmitPayment, 3
                ' AcceptPayment and 4 Approve. Reversal is offered only at stage 4.
                TransmitPayment.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfPaymentStatus.SerialNo = 3 Then
                ' Status 3 turns on AcceptPayment alone. Approve is not offered until the payment
                ' status reaches 4.
                AcceptPayment.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfPaymentStatus.SerialNo = 4 Then
                ' Example: a payment at status 4 with SerialNo 31 ends with Approve enabled,
                ' InvertVoucher shown and the form read-only. At status 3 the same payment would
                ' show only AcceptPayment as enabled.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView" Then
            ' Journal vouchers read tblConfJournalVoucherStatus, and this is the only branch that
            ' tests CurrentObject for Nothing before reading the status.
            Dim CurrentObject As tblJournalVoucherH = View.CurrentObject
            ' The Nothing guard covers only the status checks. The SerialNo test after End If
            ' reads CurrentObject outside it.
            If (Not (CurrentObject) Is Nothing) Then

                ' Three stages, as for most kinds: 0 gives Audit, 1 gives Transmit and 2 gives
                ' Approve, with InvertVoucher shown only at 2.
                If CurrentObject.tblConfJournalVoucherStatus.SerialNo = 0 Then
                    Audit.Enabled.SetItemValue("Status", True)
                ElseIf CurrentObject.tblConfJournalVoucherStatus.SerialNo = 1 Then
                    Transmit.Enabled.SetItemValue("Status", True)
                ElseIf CurrentObject.tblConfJournalVoucherStatus.SerialNo = 2 Then
                    ' Example: a journal voucher at status 2 with SerialNo 12 gets Approve
                    ' enabled, InvertVoucher shown and the form locked.
                    Approve.Enabled.SetItemValue("Status", True)
                    InvertVoucher.Active.SetItemValue("Status", True)
                End If

            End If
            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf View.Id = "FundAccountingSys.Module.tblDebtNoteH_DetailView" Then
            ' Debit notes use the class tblDebtNoteH and the status reference
            ' tblConfDebitNoteStatus. The two are spelled differently, and both are used here as
            ' the code names them.
            Dim CurrentObject As tblDebtNoteH = View.CurrentObject

            If CurrentObject.tblConfDebitNoteStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfDebitNoteStatus.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfDebitNoteStatus.SerialNo = 2 Then
                ' Example: a debit note at status 2 with SerialNo 0 shows InvertVoucher and
                ' enables Approve while staying editable.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView" Then
            ' Credit notes read tblConfCreditNoteStatus. They are the only kind for which this
            ' method never shows InvertVoucher, whatever the status or SerialNo, so it stays
            ' hidden from the reset.
            Dim CurrentObject As tblCreditNoteH = View.CurrentObject

            If CurrentObject.tblConfCreditNoteStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfCreditNoteStatus.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfCreditNoteStatus.SerialNo = 2 Then
                ' At status 2, credit notes enable Approve but do not show InvertVoucher.
                Approve.Enabled.SetItemValue("Status", True)
            End If

            ' Example: a credit note at status 2 with SerialNo 6 ends with Approve enabled,
            ' InvertVoucher hidden and a read-only form.
            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        ElseIf View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView" Then
            ' Bank vouchers read tblConfBankVoucherStatus and follow the three-stage pattern, with
            ' reversal offered at status 2.
            Dim CurrentObject As tblBankVoucherH = View.CurrentObject

            If CurrentObject.tblConfBankVoucherStatus.SerialNo = 0 Then
                Audit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfBankVoucherStatus.SerialNo = 1 Then
                Transmit.Enabled.SetItemValue("Status", True)
            ElseIf CurrentObject.tblConfBankVoucherStatus.SerialNo = 2 Then
                ' Example: a bank voucher at status 2 with SerialNo 40 gets Approve enabled,
                ' InvertVoucher shown and the form locked.
                Approve.Enabled.SetItemValue("Status", True)
                InvertVoucher.Active.SetItemValue("Status", True)
            End If

            If CurrentObject.SerialNo > 0 Then
                View.Model.AllowEdit = False
            Else
                View.Model.AllowEdit = True
            End If
        End If
        ' Refresh followed by LoadModel makes the AllowEdit value just written to the model take
        ' effect on the view that is already open.
        View.Refresh()
        ' Both calls run for every detail view this controller is active on, including ids that
        ' matched no branch and so left the model as it was.
        View.LoadModel()
    End Sub

    ''' <summary>
    ''' Resets the workflow actions before CheckPermissionForActions turns the allowed one back on.
    ''' For administrative roles it also hides every workflow action through Active.
    ''' </summary>
    Private Sub DeactiveActions()
        ' CType throws InvalidCastException if the logged-on user object is not a
        ' SecuritySystemUser. With no logged-on user the cast yields Nothing, and reading Roles in
        ' the loop then throws, so neither this reset nor CheckPermissionForActions completes.
        Dim CurrentUser As SecuritySystemUser = CType(SecuritySystem.CurrentUser, SecuritySystemUser)
        ' Every role of the user is checked, so one administrative role among several is enough to
        ' hide the actions.
        For Each Role As SecuritySystemRole In CurrentUser.Roles

            ' Hidden through Active, not just disabled. CheckPermissionForActions sets only the
            ' Enabled list of the stage actions, so they stay hidden for administrators. It does
            ' set InvertVoucher.Active under the same "Status" key, though, and that replaces this
            ' value.
            If Role.IsAdministrative Then
                ' XAF keeps an action inactive while any entry in its Active list is False. This
                ' single "Status" entry therefore hides Audit whatever other keys hold, until
                ' something writes True under the same key.
                Audit.Active.SetItemValue("Status", False)
                Transmit.Active.SetItemValue("Status", False)
                ' AcceptPayment and TransmitPayment are hidden for administrators on every voucher
                ' kind, not only on payments.
                AcceptPayment.Active.SetItemValue("Status", False)
                Approve.Active.SetItemValue("Status", False)
                TransmitPayment.Active.SetItemValue("Status", False)
                ' For administrators, both the loop and the line after it write False to
                ' InvertVoucher.Active. A user with several administrative roles gets the same
                ' values written again, with no further effect.
                InvertVoucher.Active.SetItemValue("Status", False)
            End If
        Next

        ' Hides InvertVoucher for every user. CheckPermissionForActions shows it again only at the
        ' statuses that allow reversal.
        InvertVoucher.Active.SetItemValue("Status", False)

        ' Disables every stage action. Active and Enabled are separate lists, so a
        ' non-administrator still sees these actions, greyed out.
        Audit.Enabled.SetItemValue("Status", False)
        ' The Enabled list works like Active. A False entry greys the action out without hiding
        ' it, and only the matching True that CheckPermissionForActions writes under "Status"
        ' enables it again.
        Transmit.Enabled.SetItemValue("Status", False)
        ' AcceptPayment and TransmitPayment are disabled on every view. Only the payment branch of
        ' CheckPermissionForActions enables them again.
        AcceptPayment.Enabled.SetItemValue("Status", False)
        Approve.Enabled.SetItemValue("Status", False)
        ' After these lines every stage action holds False under "Status" in its Enabled list,
        ' which is the state CheckPermissionForActions expects to find.
        TransmitPayment.Enabled.SetItemValue("Status", False)

    End Sub

    ''' <summary>
    ''' DeactiveActions must run before CheckPermissionForActions. In the reverse order the reset
    ''' would wipe out the action that was just enabled.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        ' The base call comes first, so the framework finishes its own activation before the
        ' actions are reset and the current object is read.
        MyBase.OnActivated()

        ' Resets all actions first so nothing stays enabled from a voucher shown earlier.
        DeactiveActions()
        ' No handler in this class calls it after posting. The stage it enables therefore reflects
        ' the status loaded when the view was activated.
        CheckPermissionForActions()
    End Sub

    ''' <summary>
    ''' Save-and-post step for whichever voucher kind the view shows. Each branch repeats the same
    ''' sequence. It checks the month flag for that kind, stamps the user and time, commits, and
    ''' calls PostGLDocs. It then reloads the voucher and, if it now has a positive SerialNo, offers
    ''' to print or preview the default report.
    ''' </summary>
    Private Sub saUpdateStatus_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles saUpdateStatus.Execute
        ' The flag is set and read inside the same branch. When no branch matches, it keeps its
        ' default False and is never read.
        Dim CurrentMonthOpened As Boolean
        ' Branches are tried in order and the first match runs. The two complex kinds match only
        ' their full id, while the other eight also accept the short id without the
        ' "FundAccountingSys.Module." prefix.
        If View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView") Then

            ' Only the month number is matched, 1 to 12, and the year plays no part. Each voucher
            ' kind has its own flag on the OpenedClosedMonths row, so one kind can be closed while
            ' another stays open. If no row exists for the month, FindObject returns Nothing and
            ' reading the flag throws before anything is saved.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexReceipt

            ' The month row is read through the controller's ObjectSpace, which for a view
            ' controller is the view's own object space, so the row and the voucher are loaded in
            ' the same session.
            If CurrentMonthOpened Then

                ' CType makes the cast explicit. A current object of any other type throws
                ' InvalidCastException here, before the user stamp or any commit.
                Dim CurrentObject = CType(View.CurrentObject, tblComplexReceiptH)
                ' A separate object space whose session runs the stored procedure and loads the
                ' user.
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                ' The CType to XPObjectSpace works only when the application creates XPO object
                ' spaces. Any other object space type throws InvalidCastException at this point.
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                ' GetObjectByKey looks the user up by the key that SecuritySystem.CurrentUserId
                ' returns. If no row has that key, it returns Nothing and LUUser is cleared
                ' instead of set.
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                ' Records who last updated the voucher and when. These values are committed
                ' together with any pending edits in the next step.
                CurrentObject.LUUser = userKey
                ' DateTime.Now is the local clock of the machine running the application, not the
                ' clock of the database server.
                CurrentObject.LUDate = DateTime.Now
                ' Commits before the procedure call because the procedure works on database rows.
                ' Edits not yet committed in the view would not be seen by it.
                View.ObjectSpace.CommitChanges()

                ' PostGLDocs takes the voucher Oid and a kind name, here "ComplexReceipt". The
                ' name must match what the procedure expects for this voucher table. It runs on
                ' _Session, not on the view's object space.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexReceipt"))
                ' Reloads the voucher so the SerialNo and FirstSaveFlag test below reads values
                ' from the database after the procedure has run.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Any error from here on is swallowed by the empty Catch, including the
                ' NullReferenceException when no ReportAll row matches. The committed posting
                ' stays in place, and the user gets no report.
                Try

                    ' Takes the voucher again from the view after the reload. IsPrinted is set on
                    ' this instance.
                    CurrentObject = View.CurrentObject
                    ' VB And evaluates both sides. The prompt appears only when SerialNo is
                    ' positive and FirstSaveFlag is set.
                    If CType(View.CurrentObject, tblComplexReceiptH).SerialNo > 0 And CType(View.CurrentObject, tblComplexReceiptH).FirstSaveFlag Then
                        ' dr holds the button the user pressed. It is compared twice, first
                        ' against Retry for printing and then against Ignore for previewing.
                        Dim dr As DialogResult
                        ' The standard Abort/Retry/Ignore buttons are reused. Retry prints, Ignore
                        ' previews and Abort does nothing. Button1, which is Abort, is the
                        ' default, so pressing Enter neither prints nor previews.
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' Example: pressing Ignore fails this test and runs the preview branch.
                        ' Pressing Abort matches neither test, so the handler goes on to its
                        ' commits with nothing printed.
                        If dr = DialogResult.Retry Then
                            ' Takes the default report for ReportType 14. The preview branch below
                            ' looks up the same type.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 14, True))
                            ' LoadReport builds the report from the definition stored in the
                            ' ReportAll record, loading it through the controller's ObjectSpace.
                            ' The CType throws if the result is not an XafReport, and the outer
                            ' Catch absorbs that too.
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            ' SerialNo is appended as a number. For example, SerialNo 57 gives
                            ' "SerialNo = 57", so the report shows only this voucher.
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexReceiptH).SerialNo
                            ' Only the print path sets Tag. Preview leaves it unset.
                            Rep.Tag = "PRINT"
                            ' The document is built once, and each Print call in the loop reuses
                            ' it.
                            Rep.CreateDocument()
                            ' The counter runs 1, 3, 5 and so on. Copies 1 or 2 gives one Print
                            ' call, 3 or 4 gives two, and 5 gives three. With Copies 0 or less the
                            ' loop body never runs, and IsPrinted stays False.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    ' A failed print is swallowed so the remaining passes still
                                    ' run.
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                ' IsPrinted is set after the first pass even when that Print call
                                ' threw.
                                If I = 1 Then
                                    ' The test reads the reloaded instance taken from the view. A
                                    ' voucher already marked printed by an earlier run is
                                    ' therefore not written again.
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        ' Committed only when the flag actually changes, so
                                        ' reprints do not write again.
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' The preview path looks up the same default report on its own. It
                            ' runs only when the user pressed Ignore.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 14, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexReceiptH).SerialNo
                            ' CreateDocument builds the pages first, and ShowPreview then opens
                            ' them in the report preview window.
                            Rep.CreateDocument()
                            ' Preview never sets IsPrinted.
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' On a closed month nothing is stamped, PostGLDocs is not called and nothing is
                ' committed: the handler ends here, so the view's pending edits stay unsaved.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' This runs only when the month was open, as a closed month has ended the handler.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView") Then

            ' Complex payments use their own month flag, ComplexPayment.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexPayment

            ' When the month is open, complex payments run the same stamp, commit, post, reload
            ' and prompt sequence as complex receipts. Only the kind name and the report type
            ' differ.
            If CurrentMonthOpened Then

                ' A current object of another type throws InvalidCastException here, before
                ' anything is stamped or committed.
                Dim CurrentObject = CType(View.CurrentObject, tblComplexPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' No Try surrounds this commit or the procedure call. An exception from either
                ' leaves the handler at once, and the final commit and refresh are skipped.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "ComplexPayment".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexPayment"))
                ' The procedure ran in the separate session, while the view holds its own cached
                ' copy of the voucher. Reloading through the view's object space is what brings
                ' that copy in line with the row.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    ' Example: after the reload, SerialNo 22 with FirstSaveFlag True brings up the
                    ' prompt. SerialNo 0, or FirstSaveFlag False, shows no prompt, and the handler
                    ' just commits.
                    CurrentObject = View.CurrentObject
                    If CType(View.CurrentObject, tblComplexPaymentH).SerialNo > 0 And CType(View.CurrentObject, tblComplexPaymentH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' Complex payments print the default report of ReportType 13 where complex
                        ' receipts use 14. The print loop is otherwise the same.
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 13 is used here and in the preview
                            ' branch.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 13, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexPaymentH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 2 gives a single pass with I = 1, so Print is called
                            ' once and IsPrinted is set if it was False.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Pressing Ignore previews the report without touching IsPrinted or
                            ' the report Tag.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 13, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexPaymentH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' The error box uses MessageBox here, while the print question above uses
                ' XtraMessageBox.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Reached only after an open-month post. The shared commit at the end of the method
            ' then runs a second time.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView" Or View.Id.Equals("tblObligationsH_DetailView") Then

            ' This branch accepts both the full and the short view id. It has no commit of its own
            ' after End If and relies on the one at the end of the method.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher

            ' Example: in March Now.Month is 3, so the criteria become "MonthOrder = 3". With
            ' ObligationVoucher False on that row the error box shows and the obligation is left
            ' as it was.
            If CurrentMonthOpened Then

                ' The typed cast to tblObligationsH applies to the short view id as well, so that
                ' view must also show an obligation.
                Dim CurrentObject = CType(View.CurrentObject, tblObligationsH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Committing the view's object space here is what writes LUUser and LUDate before
                ' the procedure runs. Without it the stamp would reach the database only at the
                ' final commit, after posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Obligation".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Obligation"))
                ' The obligation is reloaded in the view's object space, so the prompt test below
                ' reads what the procedure left in the row.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 3 with FirstSaveFlag True shows the prompt. SerialNo 3
                    ' with FirstSaveFlag False shows nothing, and the obligation goes straight to
                    ' the final commit.
                    If CType(View.CurrentObject, tblObligationsH).SerialNo > 0 And CType(View.CurrentObject, tblObligationsH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 5 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 5, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblObligationsH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 5 gives passes with I = 1, 3 and 5, so Print is
                            ' called three times, and IsPrinted is dealt with on the first pass
                            ' only.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 5, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblObligationsH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' For obligations, the error box is the whole effect of a closed month: no stamp,
                ' no posting and no commit.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Leaving here also skips the shared commit and refresh at the end of the method,
                ' so the form's edits stay pending.
                Exit Sub
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView" Or View.Id.Equals("tblSalesInvoiceH_DetailView") Then
            ' Sales invoices use the SalesInvoice flag. Like obligations, this branch relies on
            ' the final commit.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice

            ' Example: with SalesInvoice False for the current month, the error box appears and
            ' nothing is posted, even if other kinds are open in that month.
            If CurrentMonthOpened Then

                ' The cast is checked at run time, so the short id as well as the full one must
                ' show a sales invoice.
                Dim CurrentObject = CType(View.CurrentObject, tblSalesInvoiceH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' This commit sits outside the Try that guards only the print part, so a failure
                ' here propagates and PostGLDocs is not called.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "SalesInvoice".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("SalesInvoice"))
                ' Only after this reload do SerialNo and FirstSaveFlag hold the values the
                ' procedure left for the sales invoice.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 18 with FirstSaveFlag True gives the prompt, and the print
                    ' filter then becomes "SerialNo = 18" on the default report of ReportType 10.
                    If CType(View.CurrentObject, tblSalesInvoiceH).SerialNo > 0 And CType(View.CurrentObject, tblSalesInvoiceH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 10 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 10, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblSalesInvoiceH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 1 gives one pass. Copies 0 gives none, so nothing
                            ' prints and IsPrinted stays as it was.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the same ReportType 10 report without setting
                            ' IsPrinted.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 10, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblSalesInvoiceH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed month leaves sales invoices unstamped and unposted, and the form's
                ' edits stay pending in the view.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView" Or View.Id.Equals("tblReceiptH_DetailView") Then
            ' Receipts use the ReceiptVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher

            ' Receipts check the ReceiptVoucher flag of the current month's row, independently of
            ' the ComplexReceipt flag on the same row.
            If CurrentMonthOpened Then

                Dim CurrentObject = CType(View.CurrentObject, tblReceiptH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' The stamp and any form edits are saved here, before the procedure reads the
                ' receipt in the separate session.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Receipt".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Receipt"))
                ' The reload brings in what PostGLDocs wrote for the receipt before SerialNo is
                ' tested.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: a receipt reloaded with SerialNo 7 and FirstSaveFlag True prompts,
                    ' and the report filter becomes "SerialNo = 7".
                    If CType(View.CurrentObject, tblReceiptH).SerialNo > 0 And CType(View.CurrentObject, tblReceiptH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 6 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 6, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblReceiptH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 6 gives passes 1, 3 and 5, so Print is called three
                            ' times.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' The preview path repeats the lookup of the default ReportType 6
                            ' report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 6, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblReceiptH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed ReceiptVoucher month stops the receipt here, with no commit and no
                ' refresh.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Like the complex kinds, receipts commit here and again at the end of the method.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Or View.Id.Equals("tblPaymentH_DetailView") Then

            ' Payments use the PaymentVoucher flag. The same flag gates Audit, TransmitPayment,
            ' AcceptPayment and Approve for payments.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            ' Transmit for payments reads this same PaymentVoucher flag, so closing it blocks
            ' every payment stage handler in this class.
            If CurrentMonthOpened Then

                ' A current object that is not a tblPaymentH throws InvalidCastException before
                ' the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' The stamp is committed before the procedure call, and a failure here ends the
                ' handler with nothing posted.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Payment". The other payment handlers pass
                ' the same name.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                ' After the reload, the payment's SerialNo and FirstSaveFlag reflect the row as
                ' PostGLDocs left it.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    ' CurrentObject is taken again from the view after the reload, so the print
                    ' filter and IsPrinted both work on the refreshed instance.
                    CurrentObject = View.CurrentObject

                    ' Example: SerialNo 120 with FirstSaveFlag True brings up the prompt, and the
                    ' print filter then reads "SerialNo = 120".
                    If CType(View.CurrentObject, tblPaymentH).SerialNo > 0 And CType(View.CurrentObject, tblPaymentH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' Payments print and preview the default report of ReportType 7, the same
                        ' report TransmitPayment uses.
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 7 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 7, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            ' CurrentObject was taken again from the view above, so this SerialNo
                            ' is the reloaded value.
                            Rep.FilterString = "SerialNo = " & CurrentObject.SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 4 gives passes 1 and 3. If the first Print throws,
                            ' the box shows the exception text, IsPrinted is still set, and pass 3
                            ' prints again.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception
                                    ' Only this branch reports a print error to the user. The loop
                                    ' still goes on to the next pass.
                                    MsgBox(ex.ToString)
                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 7, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            ' The preview filter casts View.CurrentObject again, while the print
                            ' path uses CurrentObject. Both refer to the same reloaded payment, so
                            ' the two filters agree.
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblPaymentH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()
                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' The closed-month error box for payments is the same one the other kinds use.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only after an open-month payment post, before the shared commit at the end.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView" Or View.Id.Equals("tblJournalVoucherH_DetailView") Then

            ' Journal vouchers use the JournalVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher

            ' Example: with JournalVoucher True for the month, the journal is stamped, committed
            ' and posted under the kind name "Journal".
            If CurrentMonthOpened Then

                ' The cast is checked, so the short journal id must also show a
                ' tblJournalVoucherH.
                Dim CurrentObject = CType(View.CurrentObject, tblJournalVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' The stamp is saved before the procedure runs, so the posting sees the current
                ' user and time.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "Journal".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Journal"))
                ' The journal is reloaded before the SerialNo, FirstSaveFlag and type reads below.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    ' CurrentObject is taken again from the view so IsPrinted is set on the
                    ' reloaded journal.
                    CurrentObject = View.CurrentObject

                    ' The prompt condition is tested before the report type is worked out, so a
                    ' journal without a positive SerialNo never reads tblJVoucherType.
                    If CType(View.CurrentObject, tblJournalVoucherH).SerialNo > 0 And CType(View.CurrentObject, tblJournalVoucherH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' The report type depends on the journal voucher type and is worked out
                        ' before the branch, so print and preview use the same one. Type SerialNo
                        ' 0 gives 1, 1 gives 3, 2 gives 2 and 3 gives 4. Any other type leaves
                        ' ReportID at 0, and the lookup then searches for ReportType 0.
                        Dim ReportID As Integer = 0
                        ' tblJVoucherType must be set. A Nothing type throws here after the prompt
                        ' was answered, the outer Catch absorbs it, and neither print nor preview
                        ' happens.
                        If CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 0 Then
                            ' Example: a journal whose type has SerialNo 2 fails the first two
                            ' tests and gets ReportID 2.
                            ReportID = 1
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 1 Then
                            ReportID = 3
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 2 Then
                            ReportID = 2
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 3 Then
                            ReportID = 4
                        End If
                        If dr = DialogResult.Retry Then
                            ' Example: ReportID 3 gives the criteria "DocReportType = 3 AND
                            ' IsDefault = True", so only the default report of that type is used.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", ReportID, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblJournalVoucherH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 2 prints once, and Copies 3 prints twice, with
                            ' passes 1 and 3.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' The preview uses the same ReportID that was worked out before the
                            ' print or preview choice.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", ReportID, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblJournalVoucherH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Reached only for an open month, after the journal has been posted.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "tblDebtNoteH_DetailView" Or View.Id.Equals("FundAccountingSys.Module.tblDebtNoteH_DetailView") Then
            ' This branch tests the short id first. Debit notes use the DebitNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote

            ' Debit notes check the DebitNote flag. A closed month shows the error box and
            ' returns.
            If CurrentMonthOpened Then

                ' A current object of another type throws InvalidCastException here, before
                ' anything changes.
                Dim CurrentObject = CType(View.CurrentObject, tblDebtNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Committing saves LUUser, LUDate and any form edits before the debit note is
                ' posted.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "DebitNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("DebitNote"))
                ' The reload makes the SerialNo test below read the debit note as PostGLDocs left
                ' it.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: a debit note reloaded with SerialNo 5 and FirstSaveFlag True
                    ' prompts. With FirstSaveFlag False it is posted without a prompt.
                    If CType(View.CurrentObject, tblDebtNoteH).SerialNo > 0 And CType(View.CurrentObject, tblDebtNoteH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 11 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 11, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblDebtNoteH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 3 gives passes 1 and 3, so Print is called twice.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the default ReportType 11 report without setting
                            ' IsPrinted.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 11, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblDebtNoteH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed DebitNote month stops the handler before the user stamp.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only for an open month, ahead of the shared commit.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView" Or View.Id.Equals("tblCreditNoteH_DetailView") Then
            ' Credit notes use the CreditNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).CreditNote
            ' Credit notes check the CreditNote flag, and the report lookups below use ReportType
            ' 12.
            If CurrentMonthOpened Then

                ' The typed cast throws for any other object type before the user stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblCreditNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' The stamp and form edits are committed before PostGLDocs runs.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "CreditNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("CreditNote"))
                ' The credit note is reloaded so the prompt test sees the procedure's result.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 14 with FirstSaveFlag True gives the prompt and the filter
                    ' "SerialNo = 14".
                    If CType(View.CurrentObject, tblCreditNoteH).SerialNo > 0 And CType(View.CurrentObject, tblCreditNoteH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 12 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 12, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblCreditNoteH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 1 prints once, and Copies 0 prints nothing.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' The preview looks up the same ReportType 12 report independently.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 12, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblCreditNoteH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed CreditNote month leaves the credit note unposted.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()
        ElseIf View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView" Or View.Id.Equals("tblBankVoucherH_DetailView") Then
            ' Bank vouchers use the BankVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).BankVoucher

            ' Bank vouchers check the BankVoucher flag of the current month's row.
            If CurrentMonthOpened Then

                ' A current object of another type throws InvalidCastException before the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblBankVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' The commit saves the stamp before the bank voucher is posted.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "BankVoucher".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("BankVoucher"))
                ' The reload brings in the SerialNo and FirstSaveFlag that PostGLDocs left.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 40 with FirstSaveFlag True gives the prompt. SerialNo -1
                    ' gives none.
                    If CType(View.CurrentObject, tblBankVoucherH).SerialNo > 0 And CType(View.CurrentObject, tblBankVoucherH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 9 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 9, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblBankVoucherH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 5 gives three Print calls, for passes 1, 3 and 5.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the default ReportType 9 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 9, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblBankVoucherH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed BankVoucher month ends the handler with no commit.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Runs only for an open month, before the shared commit.
            View.ObjectSpace.CommitChanges()
        End If
        ' Runs for every view but a closed month's, including one that matched no branch, so pending
        ' edits are committed.
        View.ObjectSpace.CommitChanges()
        ' Reloads the object space so the form shows the status and SerialNo written by the
        ' procedure.
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Audit has branches for obligations, sales invoices, receipts, payments, journal vouchers,
    ''' debit notes, credit notes, bank vouchers, complex receipts and complex payments. Only full
    ''' view ids are matched. It posts through PostGLDocs but never offers the print prompt.
    ''' </summary>
    Private Sub Audit_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles Audit.Execute
        ' Holds the month flag of whichever kind matched, and it is not read outside that branch.
        Dim CurrentMonthOpened As Boolean
        ' Short view ids match no branch here. Audit on such a view only runs the final commit and
        ' refresh, with no month check and no posting.
        If (View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView") Then

            ' Same month check as the update handler. A missing month row throws here.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher

            ' Example: with ObligationVoucher True for the current month, the obligation is
            ' stamped, posted as "Obligation" and reloaded, and Audit then offers no print
            ' question.
            If CurrentMonthOpened Then

                ' A current object that is not an obligation throws InvalidCastException here.
                Dim CurrentObject = CType(View.CurrentObject, tblObligationsH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commit before PostGLDocs so the procedure sees the stamped user and time.
                View.ObjectSpace.CommitChanges()

                ' The arguments match those the update handler passes for obligations, the voucher
                ' Oid and "Obligation", so any difference in outcome between the two steps comes
                ' from the voucher's state in the database.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Obligation"))
                ' Reload first so the view shows what the procedure wrote.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables every stage action so the voucher cannot be audited a second time from
                ' this view. CheckPermissionForActions is not called, so the next stage stays
                ' disabled until the controller is activated again. For non-administrators this
                ' also hides InvertVoucher.
                DeactiveActions()
            Else
                ' A closed month exits before the final commit and refresh, so form edits stay
                ' pending.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf (View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView") Then
            ' Sales invoices are gated by the SalesInvoice flag, as in the other handlers.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice

            If CurrentMonthOpened Then

                ' The cast is checked at run time before the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblSalesInvoiceH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()

                ' The sales invoice is posted as "SalesInvoice", the name the update handler also
                ' passes.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("SalesInvoice"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' After the reset, the sales invoice shows no enabled stage action until the view
                ' is activated again.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf (View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView") Then
            ' Receipts are gated by the ReceiptVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher

            If CurrentMonthOpened Then

                Dim CurrentObject = CType(View.CurrentObject, tblReceiptH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()

                ' The receipt is posted with the kind name "Receipt".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Receipt"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' The stage actions are disabled again right after posting the receipt.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf (View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView") Then

            ' Payments are audited under the PaymentVoucher flag, the flag every payment stage
            ' reads.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            If CurrentMonthOpened Then

                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()

                ' "Payment" is the kind name for this first payment stage, as for all later ones.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' The stage actions stay disabled until OnActivated runs again, so Transmit cannot
                ' follow in the same activation.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf (View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView") Then

            ' Journal vouchers are gated by the JournalVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblJournalVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The journal is posted with the kind name "Journal".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Journal"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the journal.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf (View.Id = "FundAccountingSys.Module.tblDebtNoteH_DetailView") Then
            ' Debit notes are gated by the DebitNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblDebtNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The debit note is posted with the kind name "DebitNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("DebitNote"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the debit note.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf (View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView") Then
            ' Credit notes are gated by the CreditNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).CreditNote

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblCreditNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The credit note is posted with the kind name "CreditNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("CreditNote"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the credit note.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf (View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView") Then
            ' Bank vouchers are gated by the BankVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).BankVoucher

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblBankVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The bank voucher is posted with the kind name "BankVoucher".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("BankVoucher"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the bank voucher.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView") Then
            ' Complex receipts come near the end of this chain and are compared with Equals
            ' against their full id.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexReceipt

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblComplexReceiptH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The complex receipt is posted as "ComplexReceipt", as in the update and Transmit
                ' handlers.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexReceipt"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the complex receipt.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView") Then
            ' Complex payments are gated by the ComplexPayment flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexPayment

            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblComplexPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The complex payment is posted as "ComplexPayment".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexPayment"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions after posting the complex payment.
                DeactiveActions()
            Else
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Final commit and refresh, as in the update handler. They also run when no branch
        ' matched.
        View.ObjectSpace.CommitChanges()
        ' Refreshing the controller's object space reloads its objects, so the detail view shows
        ' the state after posting.
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Transmit repeats the update handler's sequence, including the print prompt. Plain payments,
    ''' offered Transmit at status 1 by CheckPermissionForActions, are posted without the prompt
    ''' and then, as after Audit, DeactiveActions runs; for the other kinds it does not.
    ''' </summary>
    Private Sub Transmit_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles Transmit.Execute
        ' Holds the month flag for the branch that matches, and it is not read elsewhere.
        Dim CurrentMonthOpened As Boolean
        ' Transmit starts with the complex kinds, which match only their full id. The remaining
        ' branches also accept short ids.
        If View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView") Then
            ' Complex receipts use the ComplexReceipt flag. A missing month row throws before any
            ' change.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexReceipt

            If CurrentMonthOpened Then

                ' A current object of another type throws InvalidCastException before anything is
                ' stamped.
                Dim CurrentObject = CType(View.CurrentObject, tblComplexReceiptH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Saves LUUser, LUDate and pending form edits before the procedure runs.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "ComplexReceipt", the same as in the
                ' update handler.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexReceipt"))
                ' The reload lets the prompt test read what PostGLDocs wrote for the complex
                ' receipt.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    ' CurrentObject is taken again from the view so IsPrinted is set on the
                    ' reloaded instance.
                    CurrentObject = View.CurrentObject
                    ' Example: after posting, SerialNo 25 with FirstSaveFlag True brings up the
                    ' prompt. SerialNo 0 skips the prompt and the handler goes on to commit.
                    If CType(View.CurrentObject, tblComplexReceiptH).SerialNo > 0 And CType(View.CurrentObject, tblComplexReceiptH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 14 is used, matching the update
                            ' handler.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 14, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexReceiptH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Same copy count as the update handler. Copies 3 gives the passes I =
                            ' 1 and I = 3.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 14 report without setting IsPrinted.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 14, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexReceiptH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed ComplexReceipt month ends the handler without a commit or refresh.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only for an open month, before the shared commit.
            View.ObjectSpace.CommitChanges()
        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView") Then

            ' Complex payments use the ComplexPayment flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ComplexPayment

            ' When the month is open, complex payments follow the same sequence as complex
            ' receipts in this handler.
            If CurrentMonthOpened Then

                ' The cast is checked at run time before the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblComplexPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp and form edits before posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "ComplexPayment".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("ComplexPayment"))
                ' The reload brings in the procedure's changes to the complex payment.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 11 with FirstSaveFlag True gives the prompt and the filter
                    ' "SerialNo = 11".
                    If CType(View.CurrentObject, tblComplexPaymentH).SerialNo > 0 And CType(View.CurrentObject, tblComplexPaymentH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' The default report for ReportType 13 is used for both print and
                            ' preview.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 13, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexPaymentH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 4 gives two Print calls, for passes 1 and 3.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 13 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 13, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblComplexPaymentH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed ComplexPayment month stops the complex payment here.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()
        ElseIf View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView" Or View.Id.Equals("tblObligationsH_DetailView") Then

            ' Obligations use the ObligationVoucher flag. This branch has no commit of its own and
            ' relies on the one at the end of the method.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ObligationVoucher

            ' Example: with ObligationVoucher True for the month, the obligation is posted as
            ' "Obligation" and may be offered the ReportType 5 report.
            If CurrentMonthOpened Then

                ' A current object of another type throws InvalidCastException before the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblObligationsH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before the procedure runs on the separate session.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Obligation".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Obligation"))
                ' The reload brings in the obligation's row as left by PostGLDocs.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 6 with FirstSaveFlag True gives the prompt, and SerialNo 6
                    ' with FirstSaveFlag False gives none.
                    If CType(View.CurrentObject, tblObligationsH).SerialNo > 0 And CType(View.CurrentObject, tblObligationsH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Obligations use the default ReportType 5 report in this handler as
                            ' well.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 5, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblObligationsH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 2 prints once.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the same ReportType 5 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 5, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblObligationsH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed month leaves the obligation unposted, and its edits uncommitted.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        ElseIf View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView" Or View.Id.Equals("tblSalesInvoiceH_DetailView") Then
            ' Sales invoices use the SalesInvoice flag. This branch also relies on the final
            ' commit.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).SalesInvoice

            ' Example: with SalesInvoice True for the month, the invoice is posted as
            ' "SalesInvoice".
            If CurrentMonthOpened Then

                ' The cast throws for an object that is not a sales invoice.
                Dim CurrentObject = CType(View.CurrentObject, tblSalesInvoiceH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "SalesInvoice".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("SalesInvoice"))
                ' The reload brings in the sales invoice's row after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 18 with FirstSaveFlag True gives the prompt.
                    If CType(View.CurrentObject, tblSalesInvoiceH).SerialNo > 0 And CType(View.CurrentObject, tblSalesInvoiceH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Sales invoices print the default ReportType 10 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 10, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblSalesInvoiceH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 3 gives two Print calls.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 10 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 10, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblSalesInvoiceH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed SalesInvoice month stops the handler.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView" Or View.Id.Equals("tblReceiptH_DetailView") Then
            ' Receipts use the ReceiptVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).ReceiptVoucher

            ' Example: with ReceiptVoucher False for the month, the receipt is not posted.
            If CurrentMonthOpened Then

                ' The cast throws for any object that is not a tblReceiptH.
                Dim CurrentObject = CType(View.CurrentObject, tblReceiptH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Receipt".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Receipt"))
                ' The reload lets the SerialNo test see the receipt after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 7 with FirstSaveFlag True prompts.
                    If CType(View.CurrentObject, tblReceiptH).SerialNo > 0 And CType(View.CurrentObject, tblReceiptH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Receipts print the default ReportType 6 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 6, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblReceiptH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 5 gives three Print calls.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 6 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 6, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblReceiptH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed ReceiptVoucher month stops the receipt here.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()
        ElseIf View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Or View.Id.Equals("tblPaymentH_DetailView") Then
            ' Payments use the PaymentVoucher flag. Transmit is their second of five stages, so the
            ' voucher stays unnumbered and no print prompt is due. As after Audit, the stage
            ' actions are disabled, so a second click cannot take the payment past Transmit Payment.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            ' When the month is open, payments are stamped, committed and posted like the other
            ' kinds, but without the Try block and the print prompt.
            If CurrentMonthOpened Then
                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                View.ObjectSpace.CommitChanges()
                ' The kind name is "Payment", the same as at every payment stage.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Only the final commit and refresh follow. CheckPermissionForActions does not
                ' run, so no stage action is enabled for this payment until reactivation.
                DeactiveActions()
            Else
                ' A closed PaymentVoucher month ends the handler before the stamp.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        ElseIf View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView" Or View.Id.Equals("tblJournalVoucherH_DetailView") Then
            ' Journal vouchers use the JournalVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).JournalVoucher

            ' Example: with JournalVoucher True for the month, the journal is posted and, once
            ' numbered, may be printed.
            If CurrentMonthOpened Then

                ' The cast throws for an object that is not a journal voucher.
                Dim CurrentObject = CType(View.CurrentObject, tblJournalVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Journal".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Journal"))
                ' The reload brings in the journal's row after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try

                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 12 with FirstSaveFlag True prompts, and the report type is
                    ' then chosen from tblJVoucherType.
                    If CType(View.CurrentObject, tblJournalVoucherH).SerialNo > 0 And CType(View.CurrentObject, tblJournalVoucherH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        ' The same type-to-report mapping as the update handler: 0 gives 1, 1
                        ' gives 3, 2 gives 2 and 3 gives 4. Any other type gives 0.
                        Dim ReportID As Integer = 0
                        ' Example: type SerialNo 1 gives ReportID 3, and type SerialNo 3 gives
                        ' ReportID 4.
                        If CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 0 Then
                            ReportID = 1
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 1 Then
                            ReportID = 3
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 2 Then
                            ReportID = 2
                        ElseIf CType(View.CurrentObject, tblJournalVoucherH).tblJVoucherType.SerialNo = 3 Then
                            ReportID = 4
                        End If
                        If dr = DialogResult.Retry Then
                            ' The lookup uses the ReportID worked out above, together with
                            ' IsDefault True.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", ReportID, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblJournalVoucherH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 2 prints once.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' The preview uses the same ReportID as printing would.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", ReportID, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblJournalVoucherH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed JournalVoucher month stops the journal here.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "tblDebtNoteH_DetailView" Or View.Id.Equals("FundAccountingSys.Module.tblDebtNoteH_DetailView") Then
            ' Debit notes use the DebitNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).DebitNote

            ' Example: with DebitNote True for the month, the debit note is posted as "DebitNote".
            If CurrentMonthOpened Then

                ' The cast throws for an object that is not a tblDebtNoteH.
                Dim CurrentObject = CType(View.CurrentObject, tblDebtNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "DebitNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("DebitNote"))
                ' The reload brings in the debit note's row after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 5 with FirstSaveFlag True prompts.
                    If CType(View.CurrentObject, tblDebtNoteH).SerialNo > 0 And CType(View.CurrentObject, tblDebtNoteH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Debit notes print the default ReportType 11 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 11, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblDebtNoteH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 3 gives two Print calls.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 11 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 11, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblDebtNoteH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed DebitNote month stops the handler.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()

        ElseIf View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView" Or View.Id.Equals("tblCreditNoteH_DetailView") Then
            ' Credit notes use the CreditNote flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).CreditNote
            ' Example: with CreditNote True for the month, the credit note is posted as
            ' "CreditNote".
            If CurrentMonthOpened Then

                ' The cast throws for an object that is not a credit note.
                Dim CurrentObject = CType(View.CurrentObject, tblCreditNoteH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "CreditNote".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("CreditNote"))
                ' The reload brings in the credit note's row after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 14 with FirstSaveFlag True prompts.
                    If CType(View.CurrentObject, tblCreditNoteH).SerialNo > 0 And CType(View.CurrentObject, tblCreditNoteH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Credit notes print the default ReportType 12 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 12, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblCreditNoteH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 1 prints once.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 12 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 12, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblCreditNoteH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed CreditNote month stops the handler.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()
        ElseIf View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView" Or View.Id.Equals("tblBankVoucherH_DetailView") Then
            ' Bank vouchers use the BankVoucher flag.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).BankVoucher

            ' Example: with BankVoucher True for the month, the bank voucher is posted as
            ' "BankVoucher".
            If CurrentMonthOpened Then

                ' The cast throws for an object that is not a bank voucher.
                Dim CurrentObject = CType(View.CurrentObject, tblBankVoucherH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()
                ' The kind name passed to PostGLDocs is "BankVoucher".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("BankVoucher"))
                ' The reload brings in the bank voucher's row after posting.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                Try
                    CurrentObject = View.CurrentObject
                    ' Example: SerialNo 40 with FirstSaveFlag True prompts.
                    If CType(View.CurrentObject, tblBankVoucherH).SerialNo > 0 And CType(View.CurrentObject, tblBankVoucherH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            ' Bank vouchers print the default ReportType 9 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 9, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblBankVoucherH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Example: Copies 4 gives two Print calls.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the ReportType 9 report.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 9, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblBankVoucherH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()

                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                ' A closed BankVoucher month stops the handler.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Runs only for an open month.
            View.ObjectSpace.CommitChanges()
        End If
        ' Commits and refreshes whichever branch ran, unless its month was closed.
        View.ObjectSpace.CommitChanges()
        ' Refreshing reloads the controller's object space, so the form shows the voucher after
        ' posting.
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Only the full payment view id is handled. On every other view, including those where
    ''' CheckPermissionForActions enables Approve, this handler only commits and refreshes.
    ''' </summary>
    Private Sub Approve_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles Approve.Execute
        ' Holds the PaymentVoucher flag when the payment branch runs, and is otherwise unused.
        Dim CurrentMonthOpened As Boolean
        ' Payments are the only kind that Approve posts, and only under their full view id.
        If (View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView") Then
            ' Example: with PaymentVoucher False for the month, the error box appears and the
            ' approval is not posted.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            If CurrentMonthOpened Then
                ' A current object that is not a tblPaymentH throws InvalidCastException before
                ' the stamp.
                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commit before PostGLDocs so the procedure sees the stamp and any edits.
                View.ObjectSpace.CommitChanges()

                ' Approval posts the payment with the same "Payment" name as the earlier payment
                ' stages.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' After approval every stage action is disabled, and for non-administrators
                ' InvertVoucher is hidden until the controller is activated again.
                DeactiveActions()
            Else
                ' A closed month ends the handler without the final commit and refresh.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' There is no month check on this path. Pressing Approve on a voucher of another kind
        ' still saves pending edits and reloads the object space.
        View.ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Payment stage 2. It accepts both the full and the short view id, and after posting it offers
    ''' the same print or preview prompt, using ReportType 7.
    ''' </summary>
    Private Sub TransmitPayment_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles TransmitPayment.Execute
        ' Holds the PaymentVoucher flag for the branch below.
        Dim CurrentMonthOpened As Boolean
        ' VB's Or evaluates both comparisons, and either the full or the short payment id selects
        ' this branch.
        If (View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Or View.Id.Equals("tblPaymentH_DetailView")) Then
            ' The same PaymentVoucher flag that gates the other payment stages.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            If CurrentMonthOpened Then

                ' The cast throws for any object that is not a payment.
                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp and form edits before posting.
                View.ObjectSpace.CommitChanges()

                ' The kind name passed to PostGLDocs is "Payment", the same one used at every
                ' payment stage.
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                ' The payment is reloaded before the stage actions are reset and SerialNo is
                ' tested.
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' As after Audit, so a second click cannot also take the payment past Accept Payment.
                DeactiveActions()
                ' The print prompt comes after DeactiveActions, so the stage actions are already
                ' disabled while the user decides whether to print.
                Try
                    CurrentObject = View.CurrentObject

                    ' Example: a reloaded SerialNo 120 with FirstSaveFlag True shows the prompt,
                    ' and Retry then prints the default ReportType 7 report with the filter
                    ' "SerialNo = 120".
                    If CType(View.CurrentObject, tblPaymentH).SerialNo > 0 And CType(View.CurrentObject, tblPaymentH).FirstSaveFlag Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If dr = DialogResult.Retry Then
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 7, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblPaymentH).SerialNo
                            Rep.Tag = "PRINT"
                            Rep.CreateDocument()
                            ' Copies 1 or 2 prints once, and 3 or 4 prints twice.
                            For I As Integer = 1 To Report.Copies Step 2
                                Try
                                    Rep.Print()
                                Catch ex As Exception

                                End Try
                                ' IsPrinted is dealt with on the first pass only, whatever the
                                ' number of copies.
                                If I = 1 Then
                                    If CurrentObject.IsPrinted = False Then
                                        CurrentObject.IsPrinted = True
                                        View.ObjectSpace.CommitChanges()
                                    End If
                                End If
                            Next
                        ElseIf dr = DialogResult.Ignore Then
                            ' Ignore previews the same ReportType 7 report without setting
                            ' IsPrinted.
                            Dim Report = ObjectSpace.FindObject(Of ReportAll)(CriteriaOperator.Parse("DocReportType = ? AND IsDefault = ?", 7, True))
                            Dim Rep As XafReport = CType(Report.LoadReport(ObjectSpace), XafReport)
                            Rep.FilterString = "SerialNo = " & CType(View.CurrentObject, tblPaymentH).SerialNo
                            Rep.CreateDocument()
                            Rep.ShowPreview()
                        End If
                    End If
                Catch ex As Exception

                End Try

            Else
                ' A closed month stops the payment here, before any stamp.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Runs for open-month posts and for views that matched no branch.
        View.ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Payment stage 3. It matches only the full view id and offers no print prompt.
    ''' </summary>
    Private Sub AcceptPayment_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles AcceptPayment.Execute
        ' Holds the PaymentVoucher flag for the branch below.
        Dim CurrentMonthOpened As Boolean
        ' Only the full payment id matches. On a short id or any other view the handler just
        ' commits and refreshes.
        If (View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView") Then
            ' Example: with PaymentVoucher True for the month, the payment is stamped and posted.
            CurrentMonthOpened = ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", Now.Month)).PaymentVoucher

            If CurrentMonthOpened Then
                ' The cast throws for any object that is not a payment.
                Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
                Dim os As IObjectSpace = Application.CreateObjectSpace()
                Dim _Session As Session = CType(os, XPObjectSpace).Session
                Dim userKey As SecuritySystemUser = _Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                CurrentObject.LUUser = userKey
                CurrentObject.LUDate = DateTime.Now
                ' Commits the stamp before posting.
                View.ObjectSpace.CommitChanges()

                ' The posting call is the same one Approve and TransmitPayment make for payments,
                ' the Oid plus "Payment".
                _Session.ExecuteSproc("PostGLDocs", New OperandValue(CurrentObject.Oid), New OperandValue("Payment"))
                View.ObjectSpace.ReloadObject(View.CurrentObject)
                ' Disables the stage actions so AcceptPayment cannot run twice from the same view.
                DeactiveActions()
            Else
                ' A closed month stops the handler before the stamp.
                MessageBox.Show("لا يمكن عمل تحديث للسند الحالي ", "الفترة الحالية مغلقة", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If
        ' Runs for an open-month post, or as the whole effect on any other view.
        View.ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Marks the voucher for reversal by setting UnderInvert. There is no month check and no
    ''' PostGLDocs call here.
    ''' </summary>
    Private Sub InvertVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles InvertVoucher.Execute

        ' Commits pending edits first, so they are saved before the flag is set.
        View.ObjectSpace.CommitChanges()

        ' Ids are matched in full only. On a short id no branch runs, and only the two commits and
        ' the refresh happen.
        If View.Id.Equals("FundAccountingSys.Module.tblComplexReceiptH_DetailView") Then
            ' The cast is checked at run time. A different object type throws after the first
            ' commit has already run, before UnderInvert is set.
            Dim CurrentObject = CType(View.CurrentObject, tblComplexReceiptH)
            ' InvertVoucher's target criteria require UnderInvert <> 1. Once this is committed,
            ' the action no longer applies to the voucher, so it cannot be requested twice.
            CurrentObject.UnderInvert = True
        ElseIf View.Id.Equals("FundAccountingSys.Module.tblComplexPaymentH_DetailView") Then
            ' Complex payments are flagged the same way, on the view's own object.
            Dim CurrentObject = CType(View.CurrentObject, tblComplexPaymentH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblObligationsH_DetailView" Then
            ' Obligations are flagged here whenever the action is pressed on their view.
            Dim CurrentObject = CType(View.CurrentObject, tblObligationsH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblSalesInvoiceH_DetailView" Then
            ' Sales invoices are flagged without any status check in this handler.
            Dim CurrentObject = CType(View.CurrentObject, tblSalesInvoiceH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblReceiptH_DetailView" Then
            ' Plain receipts are flagged the same way as complex receipts.
            Dim CurrentObject = CType(View.CurrentObject, tblReceiptH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblPaymentH_DetailView" Then
            ' The payment is flagged whatever its stage. CheckPermissionForActions shows the
            ' action for payments only at status 4.
            Dim CurrentObject = CType(View.CurrentObject, tblPaymentH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblJournalVoucherH_DetailView" Then
            ' Journal vouchers are flagged on the view's object.
            Dim CurrentObject = CType(View.CurrentObject, tblJournalVoucherH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblDebtNoteH_DetailView" Then
            ' Debit notes are flagged on the view's object.
            Dim CurrentObject = CType(View.CurrentObject, tblDebtNoteH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblCreditNoteH_DetailView" Then
            ' Credit notes are flagged on the view's object.
            Dim CurrentObject = CType(View.CurrentObject, tblCreditNoteH)
            CurrentObject.UnderInvert = True
        ElseIf View.Id = "FundAccountingSys.Module.tblBankVoucherH_DetailView" Then
            ' Bank vouchers are flagged on the view's object.
            Dim CurrentObject = CType(View.CurrentObject, tblBankVoucherH)
            CurrentObject.UnderInvert = True
        End If

        ' Saves the UnderInvert flag. A view id that matched no branch commits nothing new here.
        View.ObjectSpace.CommitChanges()
        ' Refresh reloads the object space so the form shows the updated voucher.
        ObjectSpace.Refresh()
    End Sub
End Class
