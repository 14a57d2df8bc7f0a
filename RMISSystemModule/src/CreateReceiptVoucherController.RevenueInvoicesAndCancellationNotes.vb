' Action handlers for a DevExpress XAF view controller that move revenue invoices, cancellation
' notes and fund transactions between workflow statuses, and open receipt voucher reports. Each
' handler works on the view's current object. Status rows are looked up by their SerialNo and
' written with SQL run directly on the XPO session, and stored procedures are called once per
' detail line. Because these writes skip the object space, most handlers end with
' ObjectSpace.Refresh or Reload so the view shows the database values. Action availability is then
' switched off through keyed SetItemValue entries.
Imports System
Imports System.Linq
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.Editors
Imports FundAccountingSys.Module.BusinessObjects
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Data
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.XtraEditors
Imports System.Data.OracleClient
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Utils
Imports FundAccountingSys.Module.BusinessObjects.Reports
Imports System.Runtime.InteropServices
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Views.Base
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DevExpress.ExpressApp.Templates
Imports System.Net.Mail
Imports DevExpress.ExpressApp.Win
Imports DevExpress.XtraGrid.Columns

Partial Public Class CreateReceiptVoucherController
    Inherits ViewController

    ''' <summary>
    ''' Checks every detail line first, then calls one stored procedure per line, then sets the
    ''' header to the status with SerialNo 4 and deactivates the action.
    ''' </summary>
    Private Sub AcceptBill_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles AcceptBill.Execute
        Dim RevenueInvoice As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject(), tblRMISRevenueInvoiceH)
        Dim NewStatus As tblConfRMISRevenueInvoiceStatus

        ' This check is its own loop so it covers every line before any procedure runs. For
        ' example, if the third line fails, the first two lines have not been sent either.
        For Each obj As tblRMISRevenueInvoiceD In RevenueInvoice.tblRMISRevenueInvoiceDs
            ' A line that has both SubRevenue and SubSubRevenue must also have AGREEMENTNO. A line
            ' with only one of the two sub levels passes this check.
            If IsNothing(obj.SubRevenue) = False And IsNothing(obj.SubSubRevenue) = False And IsNothing(obj.AGREEMENTNO) Then
                Throw New UserFriendlyException("يجب تحديد رقم الاتفاقية")
            End If
        Next

        For Each obj As tblRMISRevenueInvoiceD In RevenueInvoice.tblRMISRevenueInvoiceDs
            ' The procedure is chosen per line. With both sub levels set it is RMISAcceptBill1
            ' with 11 arguments. Otherwise, if an agreement is set, it is RMISAcceptBill2 with 9
            ' arguments. Otherwise it is RMISAcceptBill3 with 8 arguments.
            If IsNothing(obj.SubRevenue) = False And IsNothing(obj.SubSubRevenue) = False Then
                ' The arguments are positional. The first is the Oid of the current user, loaded
                ' by SecuritySystem.CurrentUserId, and the last is the invoice creator's CRUser
                ' Oid, so the procedure receives both users.
                Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISAcceptBill1", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid) _
           , New OperandValue(RevenueInvoice.tblRMISCustomer.Oid) _
       , New OperandValue(obj.RevenueTotalAmount) _
        , New OperandValue(obj.RevenueName.Oid) _
        , New OperandValue(RevenueInvoice.SerialNo) _
             , New OperandValue(obj.Currency.Oid) _
      , New OperandValue(obj.SubRevenue.Oid), New OperandValue(obj.SubSubRevenue.Oid), New OperandValue(obj.AGREEMENTNO.Oid), New OperandValue(RevenueInvoice.Oid), New OperandValue(RevenueInvoice.CRUser.Oid))
            ElseIf IsNothing(obj.AGREementNo) = False Then
                ' VB names are case-insensitive, so AGREementNo here is the same AGREEMENTNO
                ' property passed below.
                Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISAcceptBill2", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid) _
                       , New OperandValue(RevenueInvoice.tblRMISCustomer.Oid) _
                   , New OperandValue(obj.RevenueTotalAmount) _
                    , New OperandValue(obj.RevenueName.Oid) _
                    , New OperandValue(RevenueInvoice.SerialNo) _
                         , New OperandValue(obj.Currency.Oid) _
                    , New OperandValue(obj.AGREEMENTNO.Oid), New OperandValue(RevenueInvoice.Oid), New OperandValue(RevenueInvoice.CRUser.Oid))

            Else
                ' This is the line with neither the sub-revenue pair nor an agreement, so those
                ' three arguments are left out.
                Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISAcceptBill3", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid) _
             , New OperandValue(RevenueInvoice.tblRMISCustomer.Oid) _
         , New OperandValue(obj.RevenueTotalAmount) _
          , New OperandValue(obj.RevenueName.Oid) _
            , New OperandValue(RevenueInvoice.SerialNo) _
                   , New OperandValue(obj.Currency.Oid), New OperandValue(RevenueInvoice.Oid), New OperandValue(RevenueInvoice.CRUser.Oid))

            End If
        Next

        ' The status row is found by SerialNo, so the database must hold a
        ' tblConfRMISRevenueInvoiceStatus row with SerialNo 4. If none exists, NewStatus is
        ' Nothing and the next line throws after every procedure above has already run.
        NewStatus = CType(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(CriteriaOperator.Parse("SerialNo = 4"))

        ' The status is written straight to the table, so the in-memory RevenueInvoice keeps its
        ' old status until the Refresh below.
        CType(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblRMISRevenueInvoiceH set tblConfRMISRevenueInvoiceStatus = '" + NewStatus.Oid.ToString() + "' where Oid = '" + RevenueInvoice.Oid.ToString() + "'")
        ' This sets the "MyReason" key of the Active list to False, which hides the action until
        ' something sets the same key back to True.
        Me.AcceptBill.Active.SetItemValue("MyReason", False)
        ObjectSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Cancels only an invoice whose status SerialNo is 0 or 4 and whose EnumProperty is غير_مسدد.
    ''' Any other combination does nothing and shows no message.
    ''' </summary>
    Private Sub CancelRevenueInvoice_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles CancelRevenueInvoice.Execute
        Dim RevenueInvoice As tblRMISRevenueInvoiceH = TryCast(View.CurrentObject(), tblRMISRevenueInvoiceH)
        Dim NewStatus As tblConfRMISRevenueInvoiceStatus

        ' From status 0 the only change is moving the header to the status with SerialNo 3.
        If RevenueInvoice.tblConfRMISRevenueInvoiceStatus.SerialNo = 0 And RevenueInvoice.EnumProperty = InvoiceStatus.غير_مسدد Then
            NewStatus = CType(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(CriteriaOperator.Parse("SerialNo = 3"))
            CType(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update tblRMISRevenueInvoiceH set tblConfRMISRevenueInvoiceStatus = '" + NewStatus.Oid.ToString() + "' where Oid = '" + RevenueInvoice.Oid.ToString() + "' ")
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تم إلغاء الفاتورة بنجاح")
        ElseIf RevenueInvoice.tblConfRMISRevenueInvoiceStatus.SerialNo = 4 And RevenueInvoice.EnumProperty = InvoiceStatus.غير_مسدد Then
            ' From status 4 the header moves to SerialNo 3 as well, and the matching RMISDBDetail
            ' rows are updated below.
            NewStatus = CType(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISRevenueInvoiceStatus)(CriteriaOperator.Parse("SerialNo = 3"))
            CType(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update tblRMISRevenueInvoiceH set tblConfRMISRevenueInvoiceStatus = '" + NewStatus.Oid.ToString() + "' where Oid = '" + RevenueInvoice.Oid.ToString() + "' ")
            ' Rows are matched by NoteNo equal to the invoice SerialNo as text and by the document
            ' name 'Revenue Invoice'. Every such row gets TranferStatus 4.
            CType(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISDBDetail set TranferStatus = 4 where NoteNo = @p0 and DocumentName = 'Revenue Invoice'", New QueryParameterCollection(New OperandValue(RevenueInvoice.SerialNo.ToString())))
            ObjectSpace.Refresh()
            XtraMessageBox.Show("تم إلغاء الفاتورة بنجاح")
        End If

    End Sub
    ''' <summary>
    ''' Custom-draws a footer cell with a raised border, a light pink fill and bold text, and sets
    ''' Handled so the grid does not draw over it. For 100x20 bounds, the fill is 98x18 and the text
    ''' box is 94x18.
    ''' </summary>
    Private Sub FooterCellColor2(sender As Object, e As FooterCellCustomDrawEventArgs)
        Dim line As Integer = e.Bounds.Height
        ' A gradient whose two colors are the same gives a solid fill.
        Dim b = e.Cache.GetGradientBrush(e.Bounds, Color.LightPink, Color.LightPink, Drawing2D.LinearGradientMode.Vertical)
        Dim r = e.Bounds
        ControlPaint.DrawBorder3D(e.Graphics, r, Border3DStyle.RaisedInner)
        r.Inflate(-1, -1)
        e.Graphics.FillRectangle(b, r)
        r.Inflate(-2, 0)
        e.Appearance.Font = e.Cache.GetFont(e.Appearance.Font, FontStyle.Bold)
        e.Appearance.DrawString(e.Cache, e.Info.DisplayText, r)
        e.Handled = True
    End Sub
    ''' <summary>
    ''' Pins obj only long enough to read its address as a 32-bit integer, and releases the pin
    ''' before returning. A pinned GCHandle cannot be allocated for objects with non-blittable data.
    ''' </summary>
    Private Function StrPtr(obj As Object) As Integer
        Dim handle As GCHandle = GCHandle.Alloc(obj, GCHandleType.Pinned)
        Dim ptr As Integer = handle.AddrOfPinnedObject().ToInt32()
        handle.Free()
        Return ptr
    End Function


    ''' <summary>
    ''' Works in two stages keyed on the note's status SerialNo. From 0 it moves to 1 and processes
    ''' the unselected detail lines. From 1 it moves to 2 and disables the action. Any other status
    ''' only refreshes.
    ''' </summary>
    Private Sub TransferCancellationNote_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles TransferCancellationNote.Execute

        Dim CancellationNote As RMISCancellationNoteH = TryCast(View.CurrentObject(), RMISCancellationNoteH)
        Dim RevUsed As RevStatus
        Dim ActivatedID As Guid
        Dim CancellationStatus As tblConfRMISCancellationNoteStatus
        If CancellationNote.tblConfRMISCancellationNoteStatus.SerialNo = 0 Then
            ' The header moves to status 1 before the loop, through a subquery that picks the Oid
            ' of the status with SerialNo 1.
            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISCancellationNoteH set tblConfRMISCancellationNoteStatus = (Select Oid from tblConfRMISCancellationNoteStatus where SerialNo = 1) where Oid ='" + CancellationNote.Oid.ToString() + "'")
            For Each obj As RMISDBDetail In CancellationNote.RMISDBDetails
                ' Only lines with Selected = False are cancelled. Selected lines are left
                ' untouched.
                If obj.Selected = False Then
                    ' The detail row is matched on four columns, all passed as text. The customer
                    ' number comes from the note's Customer, not from the line.
                    CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail Set TranferStatus = 4 where SerialNo = @p0 and NoteNo = @p1 and DocumentName = @p2 and customerNo = @p3", New QueryParameterCollection(New OperandValue(obj.SerialNo.ToString()), New OperandValue(obj.NoteNo.ToString()), New OperandValue(obj.DocumentName.ToString()), New OperandValue(CancellationNote.Customer.SerialNo.ToString())))

                    ' DocumentName decides which source document also gets status SerialNo 3.
                    ' Lines with other names only get the TranferStatus update and the procedure
                    ' call.
                    If obj.DocumentName = ("Revenue Invoice") Then
                        ' The Oid found in RMISDOCHeader by SerialNo = NoteNo is used as the key
                        ' into tblRMISRevenueInvoiceH. If no header row matches, Rows(0) throws.
                        Dim oid As Guid = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Oid From RMISDOCHeader Where SerialNo = @p0", New QueryParameterCollection(New OperandValue(obj.NoteNo.ToString()))).ResultSet(0).Rows(0).Values(0), Guid)
                        CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update tblRMISRevenueInvoiceH Set tblConfRMISRevenueInvoiceStatus  = (Select Oid From tblConfRMISRevenueInvoiceStatus where SerialNo = 3) where oid ='" + oid.ToString() + "'")

                    ElseIf obj.DocumentName = ("Openning Voucher") Then
                        ' An opening voucher is matched on both its SerialNo and its CUSTOMER,
                        ' using the line's customer Oid.
                        CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMIS_STARTING_NOTE_H Set tblConfRMISStartingNoteStatus  = (Select Oid From tblConfRMISStartingNoteStatus where SerialNo = 3) where SerialNo = @p0 and CUSTOMER = @p1", New QueryParameterCollection(New OperandValue(obj.NoteNo.ToString()), New OperandValue(obj.CustomerName.Oid.ToString())))
                    End If

                    ' Revenue_Status is read from the database and cast to RevStatus. A missing
                    ' revenue row throws at Rows(0).
                    RevUsed = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Revenue_Status From tblRMISRevenue where Oid ='" + obj.RevenueName.Oid.ToString() + "'").ResultSet(0).Rows(0).Values(0), RevStatus)
                    ' The yearly and monthly periodic kinds go to the periodic procedure, and
                    ' غير_دوري goes to the non-periodic one. Any other value calls no procedure.
                    If RevUsed = RevStatus.دوري_سنوي Or RevUsed = RevStatus.دوري_شهري Then
                        ' CObj makes the If return Object, so a line without an agreement sends a
                        ' null. Without it, the If would be typed as Guid and Nothing would become
                        ' the default Guid.
                        Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISPeriodicCancellationNote", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid) _
                                                                                                             , New OperandValue(obj.CustomerName.Oid) _
                                                                                                         , New OperandValue(obj.TotalAmount) _
                                                                                                             , New OperandValue(obj.tblCurrency.Oid) _
                                                                                                             , New OperandValue(obj.RevenueName.Oid) _
                                                                                                           , New OperandValue(If(IsNothing(obj.AgreementNo), Nothing, CObj(obj.AgreementNo.Oid))), New OperandValue(CancellationNote.SerialNo), New OperandValue(obj.Oid))
                    ElseIf RevUsed = RevStatus.غير_دوري Then
                        Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISNonPeriodicCancellationNote", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid) _
                      , New OperandValue(obj.CustomerName.Oid) _
                  , New OperandValue(obj.TotalAmount) _
                   , New OperandValue(obj.tblCurrency.Oid) _
                   , New OperandValue(obj.RevenueName.Oid) _
                 , New OperandValue(If(IsNothing(obj.AgreementNo), Nothing, CObj(obj.AgreementNo.Oid))), New OperandValue(CancellationNote.SerialNo), New OperandValue(obj.Oid))
                    End If
                End If
            Next
            ' The status is read back from the database rather than from CancellationNote. The
            ' in-memory object still shows the value it had before the SQL update above.
            ActivatedID = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select tblConfRMISCancellationNoteStatus from RMISCancellationNoteH where Oid ='" + CancellationNote.Oid.ToString() + "'").ResultSet(0).Rows(0).Values(0), Guid)
            CancellationStatus = CType(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISCancellationNoteStatus)(CriteriaOperator.Parse("Oid ='" + ActivatedID.ToString() + "'"))
            If CancellationStatus.SerialNo = 2 Then
                ' This disables the action through the "MyReson" key of its Enabled list on the
                ' controller instance in this frame. It stays disabled until that key is set to
                ' True.
                Me.Frame.GetController(Of CreateReceiptVoucherController)().Actions("TransferCancellationNote").Enabled.SetItemValue("MyReson", False)
            ElseIf CancellationStatus.SerialNo = 1 Then

            End If

            ' Reload brings the note object in line with the rows changed by SQL.
            CancellationNote.Reload()
        ElseIf CancellationNote.tblConfRMISCancellationNoteStatus.SerialNo = 1 Then
            ' This is the second stage: status 1 moves to 2.
            CType(View.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISCancellationNoteH set tblConfRMISCancellationNoteStatus = (Select Oid from tblConfRMISCancellationNoteStatus where SerialNo = 2) where Oid ='" + CancellationNote.Oid.ToString() + "'")
            Me.Frame.GetController(Of CreateReceiptVoucherController)().Actions("TransferCancellationNote").Enabled.SetItemValue("MyReson", False)
        End If
        ' This runs after every branch, including statuses that changed nothing.
        ObjectSpace.Refresh()

    End Sub

    Private Sub RefreshViewAction_Execute(sender As Object, e As SimpleActionExecuteEventArgs)


    End Sub

    ''' <summary>
    ''' Handles only inpatient and outpatient transactions; other types do nothing. After a transfer
    ''' it saves the zeroed amounts and disables both transfer actions with the "Reason" key.
    ''' </summary>
    Private Sub TransferHospitalRevenueInvoices_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles TransferHospitalRevenueInvoices.Execute
        Dim CheckCount As Integer
        Dim FT As RMISFundTransaction = TryCast(View.CurrentObject(), RMISFundTransaction)


        If FT.TransactionType = TransactionType.InpatientInvoices Then

            ' The count covers the whole RMISDBDetail table, with transfer status 1, 'Revenue
            ' Invoice' and Invoice_Type 1. It is not limited to FT.CustomerInvoices.
            CheckCount = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1  and DocumentName ='Revenue Invoice' and Invoice_Type = 1").ResultSet(0).Rows(0).Values(0), Integer)
            If CheckCount > 0 Then
                For Each obj As RMISDBDetail In FT.CustomerInvoices
                    ' Each invoice row of this transaction is stamped with FT.SerialNo as text
                    ' before the procedure runs.
                    CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set FundTransaction = @p0 where Oid = @p1", New QueryParameterCollection(New OperandValue(FT.SerialNo.ToString()), New OperandValue(obj.Oid.ToString())))
                Next
                ' For inpatients the procedure receives the current user's Oid and type 1.
                Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalRevenueInvoices", New OperandValue(CType((CType(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(GetType(SecuritySystemUser), SecuritySystem.CurrentUserId)), SecuritySystemUser).Oid), New OperandValue(1))
                ' The amounts are cleared on the object and saved by CommitChanges. Refresh then
                ' reloads them together with the procedure's effects.
                FT.RVAmount = 0
                FT.RIAmount1 = 0
                ObjectSpace.CommitChanges()
                XtraMessageBox.Show("تمت عملية الترحيل بنجاح")
                Me.TransferHospitalRevenueInvoices.Enabled.SetItemValue("Reason", False)
                Me.TransferHospitalRV.Enabled.SetItemValue("Reason", False)
                ObjectSpace.Refresh()

            Else
                XtraMessageBox.Show("لا يوجد فواتير غير مرحلة  ")
            End If
        ElseIf FT.TransactionType = TransactionType.OutPatientInvoices Then
            ' An outpatient transfer needs a fund sub-account. Its UserName limits both the count
            ' and the procedure to that user's invoices.
            If IsNothing(FT.SubAccount) = False Then

                ' This is the same test as the inpatient one, except for Invoice_Type 2 and the
                ' CRUser filter on the sub-account's user.
                CheckCount = CType(CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1  and CRUser ='" + FT.SubAccount.UserName.Oid.ToString() + "' and DocumentName ='Revenue Invoice'  and Invoice_Type = 2").ResultSet(0).Rows(0).Values(0), Integer)

                If CheckCount > 0 Then
                    For Each obj As RMISDBDetail In FT.CustomerInvoices
                        CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMISDBDetail set FundTransaction = @p0 where Oid = @p1", New QueryParameterCollection(New OperandValue(FT.SerialNo.ToString()), New OperandValue(obj.Oid.ToString())))
                    Next

                    ' Here the procedure receives the sub-account user instead of the current
                    ' user, and type 2, matching the Invoice_Type counted above.
                    Dim result1 As SelectedData = CType(ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISTransferHospitalRevenueInvoices", New OperandValue(FT.SubAccount.UserName.Oid), New OperandValue(2))
                    FT.RVAmount = 0
                    FT.RIAmount1 = 0
                    ObjectSpace.CommitChanges()
                    XtraMessageBox.Show("تمت عملية الترحيل بنجاح")
                    Me.TransferHospitalRevenueInvoices.Enabled.SetItemValue("Reason", False)
                    Me.TransferHospitalRV.Enabled.SetItemValue("Reason", False)
                    ObjectSpace.Refresh()

                Else
                    ' The message names the sub-account user who has no pending invoices.
                    XtraMessageBox.Show(FT.SubAccount.UserName.UserName.ToString() + " لا يوجد فواتير غير مرحلة للمستخدم ")
                End If
            Else
                XtraMessageBox.Show("يجب إختيار الصندوق")

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a preview of a stored report, chosen by the id of the current view.
    ''' </summary>
    Private Sub ReceiptVoucherReport_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles ReceiptVoucherReport.Execute
        ' The current voucher is kept in the class field ReceiptV, not in a local variable.
        ReceiptV = TryCast(View.CurrentObject(), RMISReceiptVoucherH)

        If ReceiptV.Oid <> Guid.Empty Then

            ' The hospital insurance list view uses the report named "HospitalRVoucher", and every
            ' other view uses "RVReport".
            If View.Id.Equals("RMISHospitalInsuranceReceiptVoucher_ListView") Then

                ' The report is found by its DisplayName. If no report has that name, rd is
                ' Nothing.
                Dim rd As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "HospitalRVoucher"))
                ' ShowPreview needs the storage's container handle for the report, not the
                ' ReportDataV2 object itself.
                Dim id As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(rd)
                Me.Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController)().ShowPreview(id)
            Else

                Dim rd As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
                Dim id As String = ReportDataProvider.ReportsStorage.GetReportContainerHandle(rd)
                Me.Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController)().ShowPreview(id)
            End If
        End If
    End Sub
End Class
