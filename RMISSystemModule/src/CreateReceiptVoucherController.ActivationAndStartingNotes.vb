' Drives the receipt-voucher, cancellation-note, starting-note and debit-note screens by view Id.
' On activation it decides whether the TransferCancellationNote action is enabled from the note's
' status and the current user's roles. For users without the matching role it also limits two list
' views to records created by that user. After the view's controls exist it attaches grid event
' handlers and stores the current object in controller fields. The action handlers import opening
' notes from a semicolon-delimited file, confirm them and transfer them through stored procedures,
' and transfer debit notes to the fund.
Imports System.IO
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.DC
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Module
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Win
Imports DevExpress.XtraReports.UI

Partial Public Class CreateReceiptVoucherController
    Inherits ViewController
#Region "Edit Receipt Voucher "
#Region "Declarition"

    ''' <summary>
    ''' Every branch keys on View.Id, so renaming a view in the model silently skips its setup;
    ''' several Ids can match in one activation.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        If View.Id.Equals("HospitalStudentsCreateInvoice_DetailView") Then
        End If
        ' Status SerialNo selects the rule: 0 enables the action when any role allows acceptance,
        ' 1 when a transfer role exists and the note has periodic revenue, 2 always disables it.
        If View.Id.Equals("RMISCancellationNoteH_DetailView") Then
            Dim CancellationNote As RMISCancellationNoteH
            CancellationNote = TryCast(View.CurrentObject, RMISCancellationNoteH)
            If Not IsNothing(CancellationNote.tblConfRMISCancellationNoteStatus) Then
                If CancellationNote.tblConfRMISCancellationNoteStatus.SerialNo = 0 Then 'ملغى
                    ' Each role without the flag writes False to the "MyReson" key and the first
                    ' role with it writes True and stops, so the result is enabled exactly when
                    ' some role allows it; roles [A false, B true] give False, then True.
                    For Each role As ExtendedSecurityRole In CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Roles
                        If role.AcceptCancellationNote = True Then
                            Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = True
                            Exit For
                        Else
                            If role.AcceptCancellationNote = False Then
                                Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = False
                            End If
                        End If
                    Next
                ElseIf CancellationNote.tblConfRMISCancellationNoteStatus.SerialNo = 1 Then 'محول لليوميات
                    ' Only the first role carrying TransferCancellationNote decides; earlier roles
                    ' without it set False, and if none carries it the action stays disabled.
                    For Each role As ExtendedSecurityRole In CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Roles
                        If role.TransferCancellationNote = True Then
                            ' Counts details whose revenue is periodic annual or monthly; with
                            ' three details of which one is annual the count is 1 and the action
                            ' is enabled.
                            Dim TotalDebitHighLevel = 0
                            For Each Det In CancellationNote.RMISDBDetails
                                If Det.RevenueName.Revenue_Status = RevStatus.دوري_سنوي Or Det.RevenueName.Revenue_Status = RevStatus.دوري_شهري Then
                                    TotalDebitHighLevel = TotalDebitHighLevel + 1
                                End If
                            Next
                            If TotalDebitHighLevel > 0 Then
                                Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = True
                            Else
                                Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = False
                            End If
                            Exit For
                        Else
                            Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = False
                        End If
                    Next
                ElseIf CancellationNote.tblConfRMISCancellationNoteStatus.SerialNo = 2 Then  'مقبول
                    Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCancellationNote").Enabled(("MyReson")) = False
                End If
            End If
        End If
        ' Kept as a separate check so Customer is assigned for this view even when the note has no
        ' status.
        If View.Id.Equals("RMISCancellationNoteH_DetailView") Then
            Customer = TryCast(View.CurrentObject, RMISCancellationNoteH)
        End If

        ' Unless the user is named "Admin", a user with no role granting
        ' ReceiptVoucherViewPermission sees only vouchers whose CRUser is that user.
        If View.Id.Equals("RMISReceiptVoucherH_ListView") Then
            Dim counter As Integer = 0
            If (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName) <> "Admin" Then
                For Each role As ExtendedSecurityRole In CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Roles
                    If role.ReceiptVoucherViewPermission = True Then
                        counter = counter + 1
                    End If
                Next
                ' Writing under the "CRUser" key replaces any earlier criterion with that key
                ' instead of adding a second one.
                If counter = 0 Then
                    CType(Me.View, ListView).CollectionSource.Criteria("CRUser") = New BinaryOperator("CRUser", CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), BinaryOperatorType.Equal)
                End If
            End If
        End If

        ' Same rule as the voucher list, using RevenueInvoiceViewPermission for the revenue
        ' invoice list.
        If View.Id.Equals("tblRMISRevenueInvoiceH_ListView") Then
            Dim counter As Integer = 0
            If (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName) <> "Admin" Then
                For Each role As ExtendedSecurityRole In CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Roles
                    If role.RevenueInvoiceViewPermission = True Then
                        counter = counter + 1
                    End If
                Next
                If counter = 0 Then
                    CType(Me.View, ListView).CollectionSource.Criteria("CRUser") = New BinaryOperator("CRUser", CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), BinaryOperatorType.Equal)
                End If
            End If
        End If

        ' Subscribed on every activation and removed in OnDeactivated, so handlers do not pile up
        ' when the controller is reused.
        AddHandler View.ControlsCreated, AddressOf ControlsCreated

    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.ControlsCreated, AddressOf ControlsCreated
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Runs once the view's controls exist, because the grid control is only available through
    ''' Editor.Control from this point; the casts assume a grid list editor.
    ''' </summary>
    Private Sub ControlsCreated(sender As Object, e As EventArgs)

        If View.Id.Equals("tblRMISRevenueInvoiceH_tblRMISRevenueInvoiceDs_ListView") Then
            ' FocusedView is the main grid view here, which is where footer drawing and cell edit
            ' events are raised.
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.FocusedView, GridView)
            AddHandler gridView.CustomDrawFooterCell, AddressOf FooterCellColor2
        End If


        ' These views get the shared footer painter; the next blocks add cell-edit handlers for
        ' the association and data lists.
        If View.Id.Equals("RMISCustomerData_ListView") Or View.Id.Equals("RMISReceiptVoucherH_RMISDBDetails_ListView") Or View.Id.Equals("HospitalCustomerData_ListView") Or View.Id.Equals("RMISMembersData_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.FocusedView, GridView)
            AddHandler gridView.CustomDrawFooterCell, AddressOf FooterCellColor
        End If


        If View.Id.Equals("RMISDBDetail_ReceiptVoucherAssociation_ListView") Or View.Id.Equals("RMISDBReceiptVoucherAssociationStuMem_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.FocusedView, GridView)
            AddHandler gridView.CellValueChanged, AddressOf cellvalueChanged
            AddHandler gridView.CustomDrawFooterCell, AddressOf FooterCellColor
        End If

        ' For customer, member, student, donor and hospital lists, edits go through cellChanged as
        ' well as the footer painter.
        If View.Id.Equals("RMISCustomerData_ListView") Or View.Id.Equals("RMISHospitalInvoiceRevenues_ListView") Or View.Id.Equals("ReceiptVoucher_Debit_ListView") Or View.Id.Equals("HospitalRMISDBDetail_ListView") Or View.Id.Equals("HospitalCustomerData_ListView") Or View.Id.Equals("RMISMembersData_ListView") Or View.Id.Equals("RMISStudentsData_ListView") Or View.Id.Equals("RMISDonorsData_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.FocusedView, GridView)
            AddHandler gridView.CellValueChanged, AddressOf cellChanged
            AddHandler gridView.CustomDrawFooterCell, AddressOf FooterCellColor
        End If

        ' These detail views share one voucher object stored in RV for the controller's other
        ' handlers.
        If View.Id.Equals("Municipilities_DetailView") Or View.Id.Equals("Hospital_ReceiptVoucher_DetailView") Or View.Id.Equals("HospitalReceiptVoucherStuMemDetail_DetialView") Then
            RV = TryCast(View.CurrentObject, RMISReceiptVoucherH)
        End If
        ' The details grid is kept in gridViewCore1 so it stays reachable outside this handler.
        If View.Id.Equals("RMISReceiptVoucherH_RMISDBDetails_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            gridViewCore1 = CType(grid.FocusedView, GridView)
            AddHandler gridViewCore1.CustomDrawFooterCell, AddressOf FooterCellColor
            AddHandler gridViewCore1.CellValueChanged, AddressOf cellvalueChanged
        End If
        ' The credit note being edited is kept in CN.
        If View.Id.Equals("tblRMISCreditNoteH_DetailView") Then
            CN = TryCast(View.CurrentObject, tblRMISCreditNoteH)
        End If

        ' Credit note detail rows use their own edit handler, CreditCellValueChanged, beside the
        ' shared footer painter.
        If View.Id.Equals("tblRMISCreditNoteH_RMISDBDetails_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            Dim gridView As DevExpress.XtraGrid.Views.Grid.GridView = CType(grid.FocusedView, GridView)
            AddHandler gridView.CustomDrawFooterCell, AddressOf FooterCellColor
            AddHandler gridView.CellValueChanged, AddressOf CreditCellValueChanged
        End If

        ' gridViewCore1 is reassigned here, so it holds whichever of the two grids was created for
        ' the current view.
        If View.Id.Equals("HospitalReceiptVoucherCollection_ListView") Then
            Dim grid As DevExpress.XtraGrid.GridControl = CType(CType(View, ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
            gridViewCore1 = CType(grid.FocusedView, GridView)
            AddHandler gridViewCore1.CellValueChanged, AddressOf RMISDBDiscountValueChanged
        End If


    End Sub
#End Region

#Region "Open File Click"
    ''' <summary>
    ''' Imports opening notes: the first row is a header and each later row is sent to
    ''' RMISInsertStartingNotes with its first six fields and the current user's Oid.
    ''' </summary>
    Private Sub CreateStartingNotes_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CreateStartingNotes.Execute
        Try
            Dim recCounter As Integer = 1
            Dim ops As Integer = 1

            Dim ofdopen As New System.Windows.Forms.OpenFileDialog()
            ofdopen.Title = "Open File Dialog"
            ofdopen.InitialDirectory = "C:\"
            ofdopen.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            ofdopen.FilterIndex = 2
            ofdopen.RestoreDirectory = True

            If ofdopen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim strFileName As String
                strFileName = ofdopen.FileName
                If Not IsNothing(strFileName) Then
                    Dim fields As String()
                    Dim Delimiter As String = ";"

                    ' The line count only sets the loop's upper bound; fields are read by
                    ' TextFieldParser, and the loop ends early when ReadFields returns Nothing.
                    Dim HeaderList As String() = System.IO.File.ReadAllLines(strFileName)

                    Dim recordCount As Integer = HeaderList.Count()

                    Dim InvH As RMISReceiptVoucherH
                    ' Open Source File

                    Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strFileName)

                        ' Fields are split on ";"; a header plus three rows gives four lines, op
                        ' from 0 to 3 and three procedure calls.
                        MyReader.SetDelimiters(New String() {Delimiter})
                        For op As Integer = 0 To HeaderList.GetUpperBound(0)
                            fields = MyReader.ReadFields()
                            If IsNothing(fields) Then Exit For
                            Dim SQLInsertAccountH As String
                            Dim SQLInsertAccountD As String

                            ' Row 0 is skipped as the header; a data row with fewer than six
                            ' fields throws on fields(5) and ends the import, with the rows
                            ' already sent staying in the database.
                            If op <> 0 Then
                                Dim res As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertStartingNotes", New OperandValue(fields(0)), New OperandValue(fields(1)), New OperandValue(fields(2)), New OperandValue(fields(3)), New OperandValue(fields(4)), New OperandValue(fields(5)), New OperandValue(CType(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid))
                            End If

                        Next
                    End Using
                    XtraMessageBox.Show("تمت عملية إنشاء السندات الإفتتاحية بنجاح")
                    ' Reloads the object space so rows inserted by the procedure appear in the
                    ' view.
                    ObjectSpace.Refresh()
                Else
                    XtraMessageBox.Show("لم يتم اختيار ملف لإنشاء السندات الإفتتاحية")
                End If
            End If

        Catch ex As Exception 'Db Exception
            ' Rethrows unchanged, so the exception reaches XAF's own error handling.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Confirms the imported opening notes through RMISAcceptStartingNotes for the current user,
    ''' then runs the Refresh action to reload the view.
    ''' </summary>
    Private Sub Lock_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles Lock.Execute
        Try
            Dim res As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISAcceptStartingNotes", New OperandValue(CType(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid))
            XtraMessageBox.Show("تمت عملية تثبيت السندات الإفتتاحية بنجاح")
            Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction.DoExecute()
        Catch ex As Exception 'Db Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Transfers opening notes to the fund, but only when no note remains in the status whose
    ''' serialNo is 0.
    ''' </summary>
    Private Sub TransStartingNote_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles TransStartingNote.Execute
        Dim CListview As RMIS_STARTING_NOTE_H = TryCast(View.CurrentObject, RMIS_STARTING_NOTE_H)
        Dim Str = "Select Oid from tblConfRMISStartingNoteStatus where serialNo = 0"
        Dim rq1 As SelectedData
        Dim Marks1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(Str)
        ' Takes the first row of the result, so the query must return at least one status row or
        ' the indexing throws.
        Dim InsertId As Guid = CType(Marks1.ResultSet(0).Rows(0).Values(0), Guid)

        If InsertId <> Guid.Empty Then
            ' Counts notes still in that status; any count above zero stops the transfer with a
            ' message asking for the notes to be confirmed first.
            Dim SQL1 = " Select count(Oid) from rmis_starting_note_h where tblConfRMISStartingNoteStatus ='" & InsertId.ToString() & "'"
            rq1 = CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery(SQL1)
            Dim count As Integer = rq1.ResultSet(0).Rows(0).Values(0)

            If count > 0 Then
                XtraMessageBox.Show("يجب تثبيت السنندات قبل ترحيلها")
            Else
                ' The procedure's second result set carries the created document number in its
                ' first cell.
                Dim DocNo As Integer = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferStartingNotesToFund", New OperandValue(CType(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid)).ResultSet(1).Rows(0).Values(0), Integer)
                ' A return value of 1 is treated as failure and reported as a data problem; any
                ' other value is shown as the general ledger voucher number.
                If DocNo = 1 Then
                    XtraMessageBox.Show("لم يتم ترحيل السندات الإفتتاحية لوجود خلل في البيانات")
                Else
                    XtraMessageBox.Show(DocNo.ToString + " تمت عملية ترحيل السندات الإفتتاحية بنجاح ؛ تم إنشاء سند قيد في الأستاذ العام يحمل الرقم ")
                    Frame.GetController(Of DevExpress.ExpressApp.SystemModule.RefreshController).RefreshAction.DoExecute()
                End If
            End If
        End If

    End Sub

#End Region

#Region "Transfer Debit Note to R.M.I.S D.B and Fund"
    ''' <summary>
    ''' Transfers the current debit note: other note types go through one procedure call,
    ''' returned-cheque notes through one call per detail line.
    ''' </summary>
    Private Sub TransferDebitNote_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles TransferDebitNote.Execute
        Dim fdNotes As tblRMISDebitNoteH = TryCast(View.CurrentObject, tblRMISDebitNoteH)

        If fdNotes.DebitNoteType <> DebitNoteType.شيك_راجع Then
            ' Passes the user's Oid, the note's SerialNo and Remarks, then disables the action
            ' under the "MyReson" key.
            Dim ret As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferDebitNoteToFund", New OperandValue(CType(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid), New OperandValue(fdNotes.SerialNo), New OperandValue(fdNotes.Remarks))
            Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferDebitNote").Enabled(("MyReson")) = False

        Else
            ' Each line sends its cheque number, date, reference, amount, revenue, currency and
            ' rate with the note's customer, date and Oid; with no lines no procedure runs, the
            ' action stays enabled and the success message still shows.
            For Each det As tblRMISDebitNoteD In fdNotes.tblRMISDebitNoteDs
                Dim res As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISInsertDebitIntoRMISDB", New OperandValue(CType(CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid), New OperandValue(fdNotes.SerialNo), New OperandValue(det.CheckNo), CType(det.CheckDate, OperandValue), New OperandValue(det.CheckRef), New OperandValue(det.crAmount), New OperandValue(det.CrRevenueName.Oid), New OperandValue(CType(det.Currency, BaseObject).Oid), New OperandValue(det.CurrencyRate), New OperandValue(fdNotes.tblRMISCustomer.Oid), New OperandValue(fdNotes.DocDate), New OperandValue(fdNotes.Oid))
                Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferDebitNote").Enabled(("MyReson")) = False
            Next
        End If
        ' Reloads the object space so state changed by the procedures shows in the view before the
        ' success message.
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم ترحيل الإشعار المدين بنجاح وإنشاء سند قيد في النظام المالي")
    End Sub

#End Region
#End Region


End Class
