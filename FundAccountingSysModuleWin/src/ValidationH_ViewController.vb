' Guards voucher dates in the Windows detail views of nine voucher types against months that are
' not open for that voucher type. When a view activates, its layout focus options are set and a
' handler waits for the view's controls to exist; then the date editor of the matching view gets
' an EditValueChanged handler. Each date change looks up the OpenedClosedMonths row for the date's
' month and reads that voucher type's flag. A closed month warns, tints the date pink and disables
' the other editable editors so the user must change the date; an open month restores white and
' re-enables them. The key handlers at the end store the last key code, cancel a date popup unless
' that code matches, move focus on Return and rerun the check on Tab.
Imports System.ComponentModel
Imports System.Windows.Forms

Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.ExpressApp.Win.Layout
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports FundAccountingSys.Module.BusinessObjects
Imports FundAccountingSys.Module.AccountingPayable
Imports FundAccountingSys.Module.Inventory
Imports System.Drawing
Imports FundAccountingSys.Module.AccountingReceivable

Partial Public Class ValidationH_ViewController
    Inherits DevExpress.ExpressApp.ViewController(Of DetailView)

    ''' <summary>
    ''' Date property editor found for the current view; it is overwritten on every ControlsCreated,
    ''' so it holds only the most recently hooked editor.
    ''' </summary>
    Dim DocDATE_PROPERTY_EDITOR As PropertyEditor

    ''' <summary>
    ''' Editor that raised the latest date check; set at the start of Voucher_EditValueChanging,
    ''' then colored and read from there.
    ''' </summary>
    Dim dateControl As TextEdit

    ''' <summary>
    ''' Last key code, stored as text by key_Down or keypreview; DateEdit_QueryPopup compares it
    ''' with "115".
    ''' </summary>
    Dim key As String

    Sub New()
        InitializeComponent()
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' The focus settings below need the Windows layout manager of the detail view, so this
        ' controller relies on views laid out by WinLayoutManager.
        Dim manager As WinLayoutManager = TryCast((CType(View, CompositeView)).LayoutManager, WinLayoutManager)

        ' Keeps Tab moving between editors only: tabbed groups, groups and read-only editors are
        ' skipped, focus runs right to left, and the layout container itself is not a tab stop.
        manager.Container.OptionsFocus.AllowFocusTabbedGroups = False
        manager.Container.OptionsFocus.AllowFocusReadonlyEditors = False
        manager.Container.OptionsFocus.AllowFocusGroups = False
        manager.Container.OptionsFocus.MoveFocusRightToLeft = True
        manager.Container.TabStop = False

        ' Editor controls do not exist yet at activation, so hooking the date editor waits for
        ' ControlsCreated.
        AddHandler View.ControlsCreated, AddressOf View_ControlCreated

    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unhooks the same handler so a deactivated controller no longer reacts when the view
        ' recreates its controls.
        RemoveHandler View.ControlsCreated, AddressOf View_ControlCreated
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Returns the view's property editors, or Nothing when no view is attached; the date check
    ''' tests this result before running, and both tab-stop helpers iterate it.
    ''' </summary>
    Private Function GetEditors() As IList(Of PropertyEditor)
        If IsNothing(View) Then
            Return Nothing
        Else
            Return TryCast(View, CompositeView).GetItems(Of PropertyEditor)()
        End If
    End Function
    Private Function GetEditors2() As IList(Of ActionContainerViewItem)
        If IsNothing(View) Then
            Return Nothing
        Else
            Return TryCast(View, CompositeView).GetItems(Of ActionContainerViewItem)()
        End If
    End Function
    ''' <summary>
    ''' Picks the date property of the open voucher view and subscribes its control's
    ''' EditValueChanged to the period check. Each case names a different date property per business
    ''' class, e.g. ReceiptDate for receipts. If the item is missing or its control is not a
    ''' TextEdit, the AddHandler line throws and the empty Catch leaves that view without a date
    ''' check.
    ''' </summary>
    Private Sub View_ControlCreated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Select Case View.Id.Replace("FundAccountingSys.Module.", "") ' the core's vouchers open as FundAccountingSys.Module.<Class>_DetailView
                Case "tblObligationsH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("DocDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblReceiptH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("ReceiptDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblJournalVoucherH_DetailView"
                    ' The property name is spelled JournalVoucheDate here, and it must match the
                    ' name tested for journal vouchers in Voucher_EditValueChanging.
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("JournalVoucheDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblPaymentH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("PaymentDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblBankVoucherH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("BankVoucherDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblCreditNoteH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("CreditDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblDebtNoteH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("DebitDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblLoadingVoucherH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("LoadingVoucherDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
                Case "tblSalesInvoiceH_DetailView"
                    DocDATE_PROPERTY_EDITOR = TryCast(CType(View, CompositeView).FindItem("SaleDate"), PropertyEditor)
                    AddHandler TryCast(DocDATE_PROPERTY_EDITOR.Control, TextEdit).EditValueChanged, AddressOf Voucher_EditValueChanging
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on each change of a hooked date editor, and from keypreview on Tab with e as Nothing,
    ''' which is never read here. It derives the editor's property name and, for the current view,
    ''' only proceeds when that name is the view's date property, so a call from any other editor
    ''' does nothing.
    ''' </summary>
    Private Sub Voucher_EditValueChanging(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' sender must be a TextEdit; anything else makes CType throw and the Catch at the end
            ' silently ends the check.
            dateControl = CType(sender, TextEdit)
            Dim editorName As String = dateControl.Name
            ' Keeps the part of the control Name before the first "(", e.g. a name "DocDate(12)"
            ' gives "DocDate". A Name without "(" makes IndexOf return -1, Substring throw, and
            ' the check end in the Catch.
            editorName = editorName.Substring(0, editorName.IndexOf("("))

            ' Stays False until a branch reads the voucher type's flag from the month row.
            Dim IsCurrentMonthOpened As Boolean


            Select Case View.Id.Replace("FundAccountingSys.Module.", "")
                Case "tblObligationsH_DetailView"
                    ' GetEditors is Nothing only when there is no view, so this protects the
                    ' tab-stop helpers that iterate it.
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("DocDate") Then
                            Dim Obligations_objMain As tblObligationsH = TryCast(View.CurrentObject, tblObligationsH)
                            ' Matches on the month number only, passed as text: any date in March
                            ' of any year looks up MonthOrder = "3", so one row decides for that
                            ' month across all years.
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            ' The lookup above has already run; when the current object is not a
                            ' tblObligationsH the handler returns with color and tab stops
                            ' untouched.
                            If IsNothing(Obligations_objMain) Then
                                Exit Sub
                            Else
                                ' Each month row carries one open flag per voucher type, and
                                ' obligations read ObligationVoucher. If no row matches the month,
                                ' OpenedMonth is Nothing, reading the flag throws, and the Catch
                                ' ends the check with nothing changed.
                                IsCurrentMonthOpened = OpenedMonth.ObligationVoucher
                            End If

                            ' Closed month: warn that the voucher date is outside an open period,
                            ' tint the date pink and lock every other editor so focus stays on the
                            ' date. Open month: restore white and re-enable every editable editor.
                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for receipts, keyed on ReceiptDate and the ReceiptVoucher flag.
                Case "tblReceiptH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("ReceiptDate") Then
                            Dim Receipt_objMain As tblReceiptH = TryCast(View.CurrentObject, tblReceiptH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(Receipt_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.ReceiptVoucher
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for journal vouchers, keyed on JournalVoucheDate and the
                ' JournalVoucher flag, with the voucher-type exemption below.
                Case "tblJournalVoucherH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("JournalVoucheDate") Then

                            Dim JournalVoucher_objMain As tblJournalVoucherH = TryCast(View.CurrentObject, tblJournalVoucherH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(JournalVoucher_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.JournalVoucher
                            End If

                            ' Journal vouchers whose type has SerialNo 0 pass in any month.
                            ' The voucher type is read only when the month is closed, and a
                            ' voucher without a type is checked like any other.
                            If IsCurrentMonthOpened = False AndAlso (IsNothing(JournalVoucher_objMain.tblJVoucherType) OrElse Not JournalVoucher_objMain.tblJVoucherType.SerialNo = 0) Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for payments, keyed on PaymentDate and the PaymentVoucher flag.
                Case "tblPaymentH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("PaymentDate") Then
                            Dim Payment_objMain As tblPaymentH = TryCast(View.CurrentObject, tblPaymentH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(Payment_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.PaymentVoucher
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for bank vouchers, keyed on BankVoucherDate and the BankVoucher flag.
                Case "tblBankVoucherH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("BankVoucherDate") Then
                            Dim BankVoucher_objMain As tblBankVoucherH = TryCast(View.CurrentObject, tblBankVoucherH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(BankVoucher_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.BankVoucher
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for credit notes, keyed on CreditDate and the CreditNote flag.
                Case "tblCreditNoteH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("CreditDate") Then
                            Dim CreditNote_objMain As tblCreditNoteH = TryCast(View.CurrentObject, tblCreditNoteH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(CreditNote_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.CreditNote
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Debit notes use DebitDate and the DebitNote flag; CDate here converts the edit
                ' value the same way CType does in the other cases.
                Case "tblDebtNoteH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("DebitDate") Then
                            Dim DebitNote_objMain As tblDebtNoteH = TryCast(View.CurrentObject, tblDebtNoteH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CDate(dateControl.EditValue).Month.ToString))
                            If IsNothing(DebitNote_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.DebitNote
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Loading vouchers come from the Store namespace and use LoadingVoucherDate and
                ' the LoadingVoucher flag.
                Case "tblLoadingVoucherH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("LoadingVoucherDate") Then
                            Dim LoadingVoucher_objMain As Store.tblLoadingVoucherH = TryCast(View.CurrentObject, Store.tblLoadingVoucherH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(LoadingVoucher_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.LoadingVoucher
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
                ' Same check for sales invoices, keyed on SaleDate and the SalesInvoice flag.
                Case "tblSalesInvoiceH_DetailView"
                    If Not IsNothing(GetEditors()) Then
                        If editorName.Equals("SaleDate") Then
                            Dim SalesInvoice_objMain As tblSalesInvoiceH = TryCast(View.CurrentObject, tblSalesInvoiceH)
                            Dim OpenedMonth As OpenedClosedMonths = Me.ObjectSpace.FindObject(Of OpenedClosedMonths)(CriteriaOperator.Parse("MonthOrder = ?", CType(dateControl.EditValue, Date).Month.ToString))
                            If IsNothing(SalesInvoice_objMain) Then
                                Exit Sub
                            Else
                                IsCurrentMonthOpened = OpenedMonth.SalesInvoice
                            End If

                            If IsCurrentMonthOpened = False Then
                                XtraMessageBox.Show(" تاريخ السند لا ينتمي إلى فترة مفتوحة!")
                                dateControl.BackColor = Color.Pink
                                DeactivateTabStop(editorName)
                            Else
                                dateControl.BackColor = Color.White
                                ActivateTabStop()
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Undoes DeactivateTabStop: every property editor that allows editing and has a control
    ''' becomes a tab stop and is enabled again. Read-only editors are left alone, so unlocking
    ''' never makes them editable.
    ''' </summary>
    Private Sub ActivateTabStop()
        For Each pe As PropertyEditor In GetEditors()
            Dim Editor As Control
            If pe.AllowEdit.Equals(True) AndAlso Not IsNothing(CType(pe, ViewItem).Control) Then
                Editor = TryCast(CType(pe, ViewItem).Control, TextEdit)
                ' TextEdit controls and other controls get the same two settings; the split only
                ' changes which cast is used.
                If Not IsNothing(Editor) And pe.AllowEdit = True Then
                    TryCast(CType(pe, ViewItem).Control, TextEdit).TabStop = True
                    TryCast(CType(pe, ViewItem).Control, TextEdit).Enabled = True
                Else
                    If pe.AllowEdit = True Then
                        TryCast(CType(pe, ViewItem).Control, Control).TabStop = True
                        TryCast(CType(pe, ViewItem).Control, Control).Enabled = True
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Locks the form around the date editor named editorName: every other editable editor with a
    ''' control loses its tab stop and is disabled, and the date editor receives focus. Matching is
    ''' by PropertyName, so editorName must be the bare property name produced in
    ''' Voucher_EditValueChanging.
    ''' </summary>
    Private Sub DeactivateTabStop(ByVal editorName As String)
        For Each pe As PropertyEditor In GetEditors()
            Dim Editor As Control
            If Not pe.PropertyName.Equals(editorName) AndAlso Not IsNothing(CType(pe, ViewItem).Control) Then
                Editor = TryCast(CType(pe, ViewItem).Control, TextEdit)
                If Not IsNothing(Editor) And pe.AllowEdit = True Then
                    TryCast(CType(pe, ViewItem).Control, TextEdit).TabStop = False
                    TryCast(CType(pe, ViewItem).Control, TextEdit).Enabled = False
                Else
                    If pe.AllowEdit = True Then
                        TryCast(CType(pe, ViewItem).Control, Control).TabStop = False
                        TryCast(CType(pe, ViewItem).Control, Control).Enabled = False
                    End If
                End If
            Else
                ' Reached for the date editor and for editors without a control; TryCast on a
                ' missing control gives Nothing, so only an existing TextEdit is focused.
                Editor = TryCast(CType(pe, ViewItem).Control, TextEdit)
                If Not IsNothing(Editor) Then
                    TryCast(CType(pe, ViewItem).Control, TextEdit).Focus()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' On Return in a DateTimeEdit, moves focus to the editor whose TabIndex is one higher, e.g.
    ''' from TabIndex 4 to 5, and marks the key handled so Return does nothing further. Other
    ''' senders and keys pass through unchanged.
    ''' </summary>
    Private Sub Date_Control_Created(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim editor As Control = TryCast(sender, DateTimeEdit)
        Dim editor2 As Control = TryCast(sender, TextEdit)
        Dim editor3 As Control = TryCast(sender, DevExpress.ExpressApp.Win.Editors.LookupEdit)

        If Not IsNothing(editor) Then
            If (TryCast(sender, DateTimeEdit).EditorTypeName.Equals("DateTimeEdit") And e.KeyCode = Keys.Return) Then
                For Each pe As PropertyEditor In GetEditors()
                    Dim editor4 As Control = TryCast(CType(pe, ViewItem).Control, TextEdit)
                    If Not IsNothing(editor4) Then
                        ' If no editor has the next TabIndex, focus stays put; if several do, each
                        ' is focused in turn and the last one keeps focus.
                        If editor4.TabIndex = editor.TabIndex + 1 Then
                            editor4.Focus()
                        End If
                    Else
                        If Not IsNothing(TryCast(CType(pe, ViewItem).Control, Control)) Then
                            If TryCast(CType(pe, ViewItem).Control, Control).TabIndex = editor.TabIndex + 1 Then
                                TryCast(CType(pe, ViewItem).Control, Control).Focus()
                            End If
                        End If
                    End If
                Next
                e.Handled = True
            End If
        End If

    End Sub
    Private Sub Control_Pressed(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)
    End Sub
    ''' <summary>
    ''' Cancels the date popup unless the stored key code text is "115". key must already be set by
    ''' key_Down or keypreview, since Equals is called on it directly.
    ''' </summary>
    Private Sub DateEdit_QueryPopup(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim EditorDateEdit As DateEdit = TryCast(sender, DateEdit)
        If Not key.Equals("115") Then
            e.Cancel = True
        End If
    End Sub
    Private Sub key_Down(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' The KeyCode is stored as the text of its numeric value, which is why DateEdit_QueryPopup
        ' compares against a number string.
        key = e.KeyCode
        If key = Keys.Enter Then
        End If
    End Sub

    ''' <summary>
    ''' Stores the key code like key_Down and, on Tab, reruns the date check for sender before focus
    ''' leaves it, passing e as Nothing.
    ''' </summary>
    Private Sub keypreview(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        key = e.KeyCode
        If key = Keys.Tab Then
            Voucher_EditValueChanging(sender, Nothing)
        End If
    End Sub
    Private Sub Control_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub


End Class
