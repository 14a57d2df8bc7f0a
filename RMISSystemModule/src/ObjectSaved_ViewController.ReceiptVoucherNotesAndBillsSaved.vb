' Event handlers that run after accounting documents are saved. Each one reads the saved header
' from View.CurrentObject and sends its detail rows to the database one at a time, through stored
' procedures on the XPO session behind the object space. For receipt vouchers, debit notes and
' credit notes, the handler then asks whether to print or preview the document's report. Every
' procedure call passes the current security user's Oid as its first argument. Printing sets the
' header's IsPrinted flag with a direct SQL update in a session transaction. BillsCreated only
' generates periodic bills, choosing procedures by revenue structure and area scope.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.Xpo.DB
Imports DevExpress
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation

Partial Public Class ObjectSaved_ViewController
    Inherits ViewController

    ''' <summary>
    ''' Posts a saved receipt voucher in two passes: first its note/debit detail rows
    ''' (RMISDBDetails), then its payment lines (RMISReceipVoucherDs). Then it offers the RVReport
    ''' report for printing or preview.
    ''' </summary>
    Private Sub ReceiptVoucherSaved(ByVal sender As Object, ByVal e As EventArgs)
        Dim ReceiptV As RMISReceiptVoucherH = TryCast(Me.View.CurrentObject, RMISReceiptVoucherH)
        ' The next serial is the highest SerialNo already in RMISDBDetail plus one. For example, a
        ' maximum of 41 gives 42. The value is computed once, before the loop, so every detail row
        ' posted by this save receives the same currentSerial.
        Dim currentSerial As Integer = CInt(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
        currentSerial += 1
        For Each obj As RMISDBDetail In ReceiptV.RMISDBDetails
            ' Debit-note rows that carry a positive checkRef go to the cheque-aware procedure,
            ' which also receives CheckNo, CheckDate and checkRef. Every other row, including
            ' debit notes with checkRef of zero, takes the shorter procedure. Because VB's And
            ' does not short-circuit, both conditions are evaluated for each row.
            If obj.DocumentName.Equals("Debit Note") And obj.checkRef > 0 Then
                ' Arguments are positional OperandValues, so their order must match the
                ' procedure's parameter list. Here obj.Oid comes last, after a literal 0.
                Dim _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved2", _
                                                            New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                                                            New OperandValue(obj.CustomerName.Oid), _
                                                            New OperandValue(obj.AmountToPaid), _
                                                            New OperandValue(obj.RevenueName.Oid), _
                                                            New OperandValue(obj.tblCurrency.Oid), _
                                                            New OperandValue(obj.tblCurrency.RMISCurrencyRate), _
                                                            New OperandValue(obj.NoteNo), _
                                                            New OperandValue(obj.DocumentName), _
                                                            New OperandValue(ReceiptV.SerialNo), _
                                                            New OperandValue(currentSerial), _
                                                            New OperandValue(obj.CheckNo), _
                                                            New OperandValue(obj.CheckDate), _
                                                            New OperandValue(obj.checkRef), _
                                                            New OperandValue(0), _
                                                            New OperandValue(obj.Oid))
            Else
                ' The parameter order differs from RMISReceiptVoucherSaved2: obj.Oid is the fifth
                ' argument and the literal 0 is last. Changing either procedure's signature
                ' requires updating the matching list here.
                Dim _numAffected2 = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved1", _
                                                New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                                                New OperandValue(obj.CustomerName.Oid), _
                                                New OperandValue(obj.AmountToPaid), _
                                                New OperandValue(obj.RevenueName.Oid), _
                                                New OperandValue(obj.Oid), _
                                                New OperandValue(obj.tblCurrency.Oid), _
                                                New OperandValue(obj.tblCurrency.RMISCurrencyRate), _
                                                New OperandValue(obj.NoteNo), _
                                                New OperandValue(obj.DocumentName), _
                                                New OperandValue(ReceiptV.SerialNo), _
                                                New OperandValue(currentSerial), _
                                                New OperandValue(0))
            End If
        Next
        ' Payment lines take the customer from the voucher header rather than from the line. Each
        ' line sends its own currency, payment method and that currency's current rate.
        For Each OBJ2 As RMISReceipVoucherD In ReceiptV.RMISReceipVoucherDs
            Dim _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISReceiptVoucherSaved3", _
            New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
            New OperandValue(ReceiptV.Customer.Oid), _
            New OperandValue(OBJ2.Amount), _
            New OperandValue(OBJ2.Currency.Oid), _
            New OperandValue(OBJ2.PaymentMethod.Oid), _
            New OperandValue(OBJ2.Currency.RMISCurrencyRate), _
            New OperandValue(ReceiptV.SerialNo), _
            New OperandValue(0), _
            New OperandValue(OBJ2.Oid))

        Next

        Dim COUNTPRINTsaves As Integer = 2
        ' The answer comes back as a DialogResult integer from the Abort/Retry/Ignore buttons.
        ' Abort (3) prints the report, Retry (4) opens a preview, and Ignore (5) skips reporting.
        Dim x As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", Windows.Forms.MessageBoxButtons.AbortRetryIgnore, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)
        ' The voucher is handed to CreateReceiptVoucherController through a class-level member
        ' before the answer is examined. It is therefore set whichever button the user picks.
        CreateReceiptVoucherController.ReceiptV = ReceiptV
        ' The expression evaluates as (x = 3) = True, which is equivalent to x = 3.
        If x = 3 = True Then

            ' The V2 report record is looked up by DisplayName. The report is then loaded from the
            ' ReportsV2 storage as an XtraReport.
            Dim Report_1 As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
            Dim reportContainer1 As String = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.GetReportContainerHandle(Report_1)

            Dim report2 As DevExpress.XtraReports.UI.XtraReport = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.LoadReport(Report_1)

            Dim reportsModule As DevExpress.ExpressApp.ReportsV2.ReportsModuleV2 = DevExpress.ExpressApp.ReportsV2.ReportsModuleV2.FindReportsModule(Me.Application.Modules)
            ' Printing happens only when the ReportsV2 module and its data-source helper are both
            ' present. SetupBeforePrint must run before Print so the report gets its data source.
            ' If either is missing, nothing is printed and IsPrinted stays unchanged.
            If Not reportsModule Is Nothing AndAlso Not reportsModule.ReportsDataSourceHelper Is Nothing Then
                reportsModule.ReportsDataSourceHelper.SetupBeforePrint(report2)
                report2.Print()
                ' The flag is written with raw SQL keyed on SerialNo inside an explicit session
                ' transaction, bypassing the object itself. The following Refresh reloads the
                ' object space so ReceiptV and the view pick up the new value.
                If Not ReceiptV.IsPrinted Then
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.BeginTransaction()
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 where SerialNo = '" + ReceiptV.SerialNo.ToString + "'")
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.CommitTransaction()
                    Me.ObjectSpace.Refresh()
                End If
            End If
        ElseIf x = 4 Then
            Dim Report_1 As ReportDataV2 = ObjectSpace.FindObject(Of ReportDataV2)(New BinaryOperator("DisplayName", "RVReport"))
            Dim reportContainer1 As String = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.GetReportContainerHandle(Report_1)
            ' The preview branch uses the report container handle and the frame's
            ' ReportServiceController instead of loading the report directly.
            Me.Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController)().ShowPreview(reportContainer1)
        End If

    End Sub

    ''' <summary>
    ''' Posts a saved debit note. Each detail line is sent through RMISDebitNoteSaved1, then one
    ''' header-level RMISDebitNoteSaved4 call carries the note's TotalAmount. Afterwards the
    ''' DebitNoteReport report is offered for printing or preview.
    ''' </summary>
    Private Sub DebitNoteSaved(ByVal sender As Object, ByVal e As EventArgs)
        Dim DebitN As tblRMISDebitNoteH = TryCast(Me.View.CurrentObject, tblRMISDebitNoteH)

        Dim COUNTPRINTsaves As Integer = 2

        ' Each line sends both its foreign amount (crAmount) and its local amount (LocalcrAmount),
        ' together with its own stored CurrencyRate. RMISDBDetails here is a single reference, and
        ' its Oid links the line to a detail row.
        For Each obj As tblRMISDebitNoteD In DebitN.tblRMISDebitNoteDs
            Dim _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISDebitNoteSaved1", _
                                            New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                                            New OperandValue(DebitN.SerialNo), _
                                            New OperandValue(DebitN.tblRMISCustomer.Oid), _
                                            New OperandValue(obj.CrRevenueName.Oid), _
                                            New OperandValue(obj.crAmount), _
                                            New OperandValue(obj.LocalcrAmount), _
                                            New OperandValue(obj.Currency.Oid), _
                                            New OperandValue(obj.CurrencyRate), _
                                            New OperandValue(obj.DocumentName), _
                                            New OperandValue(obj.NoteNo), _
                                            New OperandValue(obj.RMISDBDetails.Oid))
        Next
        ' This call runs once, after all lines are posted, and carries only the header serial,
        ' customer and total.
        Dim _numAffected3 = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISDebitNoteSaved4", _
                                        New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                                        New OperandValue(DebitN.SerialNo), _
                                        New OperandValue(DebitN.tblRMISCustomer.Oid), _
                                        New OperandValue(DebitN.TotalAmount))



        Dim x As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", Windows.Forms.MessageBoxButtons.AbortRetryIgnore, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)

        If x = 3 = True Then
            ' Debit notes use the older ReportData/XafReport API, found by Name rather than
            ' DisplayName. The report is restricted to this note through a criteria string on
            ' SerialNo.
            Dim Report_1 As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "DebitNoteReport"))
            Dim report1 As XafReport = DirectCast(Report_1.LoadReport(ObjectSpace), XafReport)
            report1.FilterString = "SerialNo = " & CStr(DebitN.SerialNo)
            ' The Tag marks this instance as the print path. The preview branch below leaves Tag
            ' unset.
            report1.Tag = "PRINT"
            Dim index As Integer = 0
            For copyIndex As Integer = 0 To COUNTPRINTsaves
                report1.CreateDocument()
                report1.Print()
                ' DebitN.IsPrinted is not reloaded inside the loop, so this check reflects the
                ' value the note had when the loop started.
                If Not DebitN.IsPrinted Then
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.BeginTransaction()
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update tblRMISDebitNoteH set IsPrinted = 1 where SerialNo = '" + DebitN.SerialNo.ToString + "'")
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.CommitTransaction()
                    index += 1
                End If
                copyIndex += 1
            Next
        ElseIf x = 4 Then
            Dim Report_1 As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "DebitNoteReport"))
            Dim report1 As XafReport = CType(Report_1.LoadReport(ObjectSpace), XafReport)
            report1.FilterString = "SerialNo = " & CStr(DebitN.SerialNo)
            report1.CreateDocument()
            ' The preview branch applies the same SerialNo filter but does not touch IsPrinted.
            report1.ShowPreview()
        End If

    End Sub
    ''' <summary>
    ''' Posts a saved credit note. The referenced detail rows (RMISDBDetails) go first, then the
    ''' note's own account lines. The CreditNoteReport report is then offered, and finally the
    ''' receipt-voucher transfer action is re-enabled.
    ''' </summary>
    Private Sub CreditNoteSaved(ByVal sender As Object, ByVal e As EventArgs)
        Dim COUNTPRINTsaves As Integer = 2
        Dim CreditN As tblRMISCreditNoteH = TryCast(Me.View.CurrentObject, tblRMISCreditNoteH)

        ' The serial is derived exactly as in ReceiptVoucherSaved: the current maximum SerialNo in
        ' RMISDBDetail plus one. It is shared by every row posted in this save.
        Dim currentSerial As Integer = CInt(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
        currentSerial += 1
        For Each obj As RMISDBDetail In CreditN.RMISDBDetails

            ' All rows take the same procedure, and there is no document-type branch. The customer
            ' comes from the credit-note header, while the note date, invoice status and amount to
            ' pay come from each row.
            Dim _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCreditNoteSaved1", _
                    New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                    New OperandValue(CreditN.tblRMISCustomer.Oid), _
                    New OperandValue(obj.NoteDate), _
                    New OperandValue(obj.InvoiceStatus), _
                    New OperandValue(obj.RevenueName.Oid), _
                    New OperandValue(obj.tblCurrency.Oid), _
                    New OperandValue(obj.tblCurrency.RMISCurrencyRate), _
                    New OperandValue(obj.NoteNo), _
                    New OperandValue(obj.DocumentName), _
                    New OperandValue(CreditN.SerialNo), _
                    New OperandValue(obj.AmountToPaid), _
                    New OperandValue(currentSerial), _
                    New OperandValue(obj.Oid))

        Next
        ' Each credit-note line is posted against its own account, using the line's stored
        ' CurrencyRate rather than the currency's current rate.
        For Each obj2 As tblRMISCreditNoteD In CreditN.tblRMISCreditNoteDs
            Dim _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCreditNoteSaved2", _
                    New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid), _
                    New OperandValue(obj2.Amount), _
                    New OperandValue(obj2.Currency.Oid), _
                    New OperandValue(obj2.CurrencyRate), _
                    New OperandValue(CreditN.SerialNo), _
                    New OperandValue(obj2.Account.Oid), _
                    New OperandValue(CreditN.tblRMISCustomer.Oid))

        Next

        Dim x As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", Windows.Forms.MessageBoxButtons.AbortRetryIgnore, Windows.Forms.MessageBoxIcon.Question, Windows.Forms.MessageBoxDefaultButton.Button1)

        If x = 3 = True Then
            Dim Report_1 As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "CreditNoteReport"))
            Dim report1 As XafReport = DirectCast(Report_1.LoadReport(ObjectSpace), XafReport)
            report1.FilterString = "SerialNo = " & CStr(CreditN.SerialNo)
            report1.Tag = "PRINT"
            Dim index As Integer = 0
            For copyIndex As Integer = 0 To COUNTPRINTsaves
                report1.CreateDocument()
                report1.Print()
                If Not CreditN.IsPrinted Then
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.BeginTransaction()
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("update tblRMISCreditNoteH set IsPrinted = 1 where SerialNo = '" + CreditN.SerialNo.ToString + "'")
                    TryCast(Me.ObjectSpace, XPObjectSpace).Session.CommitTransaction()
                    index += 1
                End If
                copyIndex += 1
            Next
        ElseIf x = 4 Then
            Dim Report_1 As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "CreditNoteReport"))
            Dim report1 As XafReport = CType(Report_1.LoadReport(ObjectSpace), XafReport)
            report1.FilterString = "SerialNo = " & CStr(CreditN.SerialNo)
            report1.CreateDocument()
            report1.ShowPreview()
        End If
        ' This step runs after the print prompt whichever button was chosen. The "MyReson" key
        ' sets one item of the action's Enabled list, and the TransferCreditNote action stays
        ' disabled while any other item in that list is False.
        Dim receiptVoucherController As CreateReceiptVoucherController = Me.Frame.GetController(Of CreateReceiptVoucherController)()
        receiptVoucherController.Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", True)
        ' The reload makes the view show values the stored procedures and the IsPrinted update
        ' wrote directly to the database.
        Me.ObjectSpace.Refresh()
    End Sub


    ''' <summary>
    ''' Generates periodic bills for the chosen revenue. The procedure depends on whether that
    ''' revenue has sub-revenues and whether all areas or a single area was selected.
    ''' </summary>
    Private Sub BillsCreated(ByVal sender As Object, ByVal e As EventArgs)
        Dim BILLS As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        ' The count of RMISRevenueSub rows referencing the revenue decides the procedure family.
        ' Zero selects the first pair of procedures, and one or more selects the pair whose names
        ' end in 2.
        Dim x As Integer = CInt(TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Select Count(Oid) From RMISRevenueSub Where tblRMISRevenue = '" & BILLS.REVENUE.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0))
        If x = 0 Then
            Dim _numAffected As SelectedData
            ' ALL_AREA takes precedence. AreaName is consulted only when ALL_AREA is False, and it
            ' is passed by its AreaName text rather than by Oid.
            If BILLS.ALL_AREA = True Then
                _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("RMISCreatePeriodicBillsAllAreas", New OperandValue(BILLS.REVENUE.Oid), New OperandValue(BILLS.ALL_AREA), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            ElseIf Not IsNothing(BILLS.AreaName) Then
                _numAffected = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("CREATE_BILLS_ONE_AREAS", New OperandValue(BILLS.REVENUE.Oid), New OperandValue(BILLS.AreaName.AreaName), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            Else
                ' With neither all areas nor an area selected, the handler returns silently. No
                ' procedure runs and no success message appears.
                Return
            End If
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
        Else
            ' This branch mirrors the one above for revenues that have sub-revenues. It uses the
            ' same argument order, so only the procedure names differ.
            Dim _numAffectedPX As SelectedData
            If BILLS.ALL_AREA = True Then
                _numAffectedPX = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("CREATE_BILLS_ALL_AREAS2", New OperandValue(BILLS.REVENUE.Oid), New OperandValue(BILLS.ALL_AREA), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            ElseIf Not IsNothing(BILLS.AreaName) Then
                _numAffectedPX = TryCast(Me.ObjectSpace, XPObjectSpace).Session.ExecuteSproc("CREATE_BILLS_ONE_AREAS2", New OperandValue(BILLS.REVENUE.Oid), New OperandValue(BILLS.AreaName.AreaName), New OperandValue(TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).Oid))
            Else
                ' As in the first branch, a missing area selection ends the handler without
                ' showing a message.
                Return
            End If
            XtraMessageBox.Show("تم إنشاء الفواتير بنجاح")
        End If
    End Sub
End Class
