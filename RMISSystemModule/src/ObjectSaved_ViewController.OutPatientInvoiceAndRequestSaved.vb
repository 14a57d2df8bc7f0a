' Turns a saved out-patient revenue invoice into a posted receipt voucher and offers to print it,
' and also holds small handlers for invoice, request and receipt-voucher views.
' OutPatientInvoiceSaved runs in a fixed order. It gives the customer a patient number if needed,
' then runs a stored procedure that returns the voucher serial. Next it moves the invoice's debit
' rows onto that voucher in a second object space. Last, it calls one posting procedure per debit
' row and per payment row, picked by document name, revenue status and payment method. Every
' handler reads View.CurrentObject and works through the view's XPO session.
Imports Microsoft.VisualBasic
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.Editors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports FundAccountingSys.Module
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo.DB
Imports DevExpress.XtraReports.UI
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class ObjectSaved_ViewController
    Inherits DevExpress.ExpressApp.ViewController


    ''' <summary>
    ''' The invoice must have a customer, and its debit rows must carry the revenue, customer,
    ''' currency and agreement references that the posting procedures read. A missing reference
    ''' fails at the first place it is dereferenced.
    ''' </summary>
    Private Sub OutPatientInvoiceSaved(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Currentobjects As tblRMISRevenueInvoiceH = View.CurrentObject
        ' A customer with a student number but no patient number gets the next free patient
        ' number. For example, if the highest PatientNo in the table is 120, this customer is
        ' given 121.
        If Currentobjects.tblRMISCustomer.StudentNo > 0 And Currentobjects.tblRMISCustomer.PatientNo = 0 Then
            Dim resultSet1 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select Max(PatientNo) from tblRMISCustomer")
            Dim C1 As Long = CLng(resultSet1.ResultSet(0).Rows(0).Values(0))
            Dim resultControlNo As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Update tblRMISCustomer Set PatientNo ='" + (C1 + 1).ToString + "' where Oid= '" + Currentobjects.tblRMISCustomer.Oid.ToString + "'")
        End If
        ' The procedure receives the invoice Oid and the current user's Oid. The user is looked up
        ' through the invoice's own session. The second result set of this call is read below as
        ' the receipt voucher serial.
        Dim result As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("HospitalOutPatientRevenueInvoicses", New OperandValue(Currentobjects.Oid), New OperandValue(Currentobjects.Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid))


        ' Reads row 0, column 0 of result set 1. The procedure must return at least two result
        ' sets, or this line throws.
        Dim ReceiptVoucherOpjectsNO As Long = CLng(result.ResultSet(1).Rows(0).Values(0))
        ' A separate object space is used so that moving the detail rows can be committed on its
        ' own, apart from the view's object space. The Finally block disposes it on every path out
        ' of the Try.
        Dim osp As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Try
        Dim collection As New DevExpress.ExpressApp.CollectionSource(osp, GetType(RMISDBDetail))
        ' Selects the invoice's debit rows, matched by NoteNo equal to the invoice SerialNo,
        ' DocumentName 'Revenue Invoice' and TransactionType 'D'.
        collection.Criteria.Add("Col", CriteriaOperator.Parse("NoteNo=? and DocumentName ='Revenue Invoice' and TransactionType = 'D' ", Currentobjects.SerialNo.ToString))
        ' The voucher is loaded in the new object space so that the rows added to it belong to the
        ' same session. If no voucher has that serial, the result is Nothing and the Add below
        ' throws.
        Dim CurrentReceiptVoucher As RMISReceiptVoucherH = CType(osp, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of RMISReceiptVoucherH)(CriteriaOperator.Parse("SerialNo=?", ReceiptVoucherOpjectsNO.ToString))
        For Each d As RMISDBDetail In collection.Collection
            CurrentReceiptVoucher.RMISDBDetails.Add(d)
        Next
        ' The rows must be committed before the next line reads the highest detail serial, and
        ' before the posting procedures look at the voucher's rows in the database.
        osp.CommitChanges()
        ' TR is the highest RMISDBDetail serial plus one, computed once. For example, a maximum of
        ' 500 gives 501. The same TR is passed to every posting call in the loop below.
        Dim TR As Integer = CInt(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("select MAX (SerialNo ) from RMISDBDetail").ResultSet(0).Rows(0).Values(0))
        TR = TR + 1

        ' Loops over all debit rows now on the voucher, including any that were there before this
        ' save. Rows whose document name matches none of the branches are skipped.
        For Each rmisDebit As RMISDBDetail In CurrentReceiptVoucher.RMISDBDetails
            If rmisDebit.DocumentName.Equals("Openning Voucher") Then
                ' Revenue_Status of the row's revenue decides the procedure. For an opening
                ' voucher, status 1 with revenue serial 4 uses RECEIPT_VOUCHER1. Other revenues
                ' with status 1 use RECEIPT_VOUCHER2. Status 2 uses RECEIPT_VOUCHER3, and any
                ' other status makes no call.
                Dim checkDocument As Integer = CInt(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select Revenue_Status From tblRMISRevenue where Oid ='" & rmisDebit.RevenueName.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0))
                If checkDocument = 1 Then
                    If rmisDebit.RevenueName.SerialNo = 4 Then
                        ' RECEIPT_VOUCHER1 takes the same arguments as RECEIPT_VOUCHER2 plus the
                        ' sub-revenue and sub-sub-revenue Oids. Those two references must
                        ' therefore be set on the row.
                        Dim result111 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER1", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.AgreementNo.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR), New OperandValue(rmisDebit.SubRevenue.Oid), New OperandValue(rmisDebit.SubSubRevenue.Oid))
                    Else
                        Dim result11 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER2", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.AgreementNo.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR))
                    End If
                ElseIf checkDocument = 2 Then
                    ' RECEIPT_VOUCHER3 receives no agreement number, so this path does not need
                    ' AgreementNo on the row.
                    Dim result111 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER3", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR))
                End If
            ElseIf rmisDebit.DocumentName.Equals("Revenue Invoice") Then
                ' Invoice rows follow the same rules as opening vouchers, except that every status
                ' other than 1 goes to RECEIPT_VOUCHER3 instead of making no call.
                Dim checkDocument As Integer = CInt(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select Revenue_Status From tblRMISRevenue where Oid ='" & rmisDebit.RevenueName.Oid.ToString & "'").ResultSet(0).Rows(0).Values(0))
                If checkDocument = 1 Then
                    If rmisDebit.RevenueName.SerialNo = 4 Then
                        Dim result112 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER1", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.AgreementNo.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR), New OperandValue(rmisDebit.SubRevenue.Oid), New OperandValue(rmisDebit.SubSubRevenue.Oid))
                    Else

                        Dim result112 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER2", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.AgreementNo.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR))
                    End If
                Else
                    Dim result112 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER3", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.NoteDate), New OperandValue(rmisDebit.InvoiceStatus), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR))
                End If
            ElseIf rmisDebit.DocumentName.Equals("Debit Note") And rmisDebit.checkRef > 0 Then
                ' Debit notes are posted only when checkRef is above zero. This is the only branch
                ' that passes the check number, check date and checkRef. It takes no note date,
                ' invoice status or agreement.
                Dim result113 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER4", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(rmisDebit.CustomerName.Oid), New OperandValue(rmisDebit.AmountToPaid), New OperandValue(rmisDebit.RevenueName.Oid), New OperandValue(rmisDebit.tblCurrency.Oid), New OperandValue(rmisDebit.CurrencyRate), New OperandValue(rmisDebit.NoteNo), New OperandValue(rmisDebit.DocumentName), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(TR), New OperandValue(rmisDebit.CheckNo), New OperandValue(rmisDebit.CheckDate), New OperandValue(rmisDebit.checkRef))
            End If
        Next
        ' Each payment row of the voucher is posted by its payment method's SerialNo. Serial 1 is
        ' split by whether a bank branch is set. Serial 0 uses RECEIPT_VOUCHER_DETAIL1, and any
        ' other serial uses RECEIPT_VOUCHER_DETAIL2, which also needs a bank account.
        For Each rmisReceiptD As RMISReceipVoucherD In CurrentReceiptVoucher.RMISReceipVoucherDs
            If rmisReceiptD.PaymentMethod.SerialNo = 1 Then
                If Not IsNothing(rmisReceiptD.BankBranch) Then
                    ' The voucher SerialNo is passed twice, as the sixth and the fourteenth
                    ' argument, and the procedure's parameter list expects both positions.
                    Dim resultD As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("AFTER_CREATE_RECEIPT_VOUCHER3", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(CurrentReceiptVoucher.ReceiptDate), New OperandValue(rmisReceiptD.Amount), New OperandValue(rmisReceiptD.Currency.Oid), New OperandValue(rmisReceiptD.CurrencyRate), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(rmisReceiptD.LocalCrAmount), New OperandValue(rmisReceiptD.PaymentMethod.Oid), New OperandValue(rmisReceiptD.CheckNo), New OperandValue(rmisReceiptD.CheckDate), New OperandValue(rmisReceiptD.BankNo.Oid), New OperandValue(rmisReceiptD.BankBranch.Oid), New OperandValue(rmisReceiptD.AccountNo), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(CurrentReceiptVoucher.Customer.Oid))
                Else
                    ' The same call as above, minus the bank branch Oid. This lets rows without a
                    ' branch still post, but BankNo must still be set.
                    Dim resultD As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("AFTER_CREATE_RECEIPT_VOUCHER31", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(CurrentReceiptVoucher.ReceiptDate), New OperandValue(rmisReceiptD.Amount), New OperandValue(rmisReceiptD.Currency.Oid), New OperandValue(rmisReceiptD.CurrencyRate), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(rmisReceiptD.LocalCrAmount), New OperandValue(rmisReceiptD.PaymentMethod.Oid), New OperandValue(rmisReceiptD.CheckNo), New OperandValue(rmisReceiptD.CheckDate), New OperandValue(rmisReceiptD.BankNo.Oid), New OperandValue(rmisReceiptD.AccountNo), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(CurrentReceiptVoucher.Customer.Oid))

                End If
            ElseIf rmisReceiptD.PaymentMethod.SerialNo = 0 Then
                Dim resultD As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER_DETAIL1", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(CurrentReceiptVoucher.Customer.Oid), New OperandValue(rmisReceiptD.Amount), New OperandValue(rmisReceiptD.Currency.Oid), New OperandValue(rmisReceiptD.PaymentMethod.Oid), New OperandValue(rmisReceiptD.CurrencyRate), New OperandValue(CurrentReceiptVoucher.SerialNo))
            Else
                Dim resultD2 As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RECEIPT_VOUCHER_DETAIL2", New OperandValue(CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New OperandValue(CurrentReceiptVoucher.Customer.Oid), New OperandValue(rmisReceiptD.Amount), New OperandValue(rmisReceiptD.Currency.Oid), New OperandValue(rmisReceiptD.PaymentMethod.Oid), New OperandValue(rmisReceiptD.CurrencyRate), New OperandValue(CurrentReceiptVoucher.SerialNo), New OperandValue(rmisReceiptD.BankAccount.Oid))

            End If

        Next
        ' With the loop below running from 0 to 2 in steps of 2, i takes the values 0 and 2, so
        ' two copies are printed.
        Dim copies As Integer = 2
        ' Abort, Retry and Ignore are used as three answers. Abort (DialogResult value 3) prints,
        ' Retry (4) opens a preview, and Ignore does nothing.
        Dim printAnswer As Integer = XtraMessageBox.Show("هل تريد طباعةالتقرير؟", "طباعة التقرير", MessageBoxButtons.AbortRetryIgnore, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If printAnswer = 3 Then
            ' Loads the stored report named RV238 and filters it to this voucher's serial. If no
            ' ReportData has that name, rd is Nothing and the next line throws.
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "RV238"))
            Dim report As DevExpress.ExpressApp.Reports.XafReport = CType(rd.LoadReport(ObjectSpace), DevExpress.ExpressApp.Reports.XafReport)
            report.FilterString = "SerialNo = " & CurrentReceiptVoucher.SerialNo
            ' The report receives the tag "PRINT" only on the printing path. The preview path
            ' below leaves Tag unset.
            report.Tag = "PRINT"
            Dim printCopy As Integer = 0
            For i = 0 To copies Step 2
                report.CreateDocument()
                report.Print()
                ' IsPrinted is the value on the object loaded in the second object space. The SQL
                ' update below does not change that in-memory value, so the flag is written again
                ' for each copy while it was false at load time.
                If CurrentReceiptVoucher.IsPrinted = False Then
                    ' The flag update runs in its own explicit transaction on the view's session
                    ' and is committed right after each copy is printed.
                    CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.BeginTransaction()
                    CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("update RMISReceiptVoucherH set IsPrinted = 1 where SerialNo = '" + CurrentReceiptVoucher.SerialNo.ToString + "'")
                    CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.CommitTransaction()
                    printCopy = printCopy + 1
                End If
            Next
        ElseIf printAnswer = 4 Then
            ' Same report and filter as the printing path, but shown in a preview window without
            ' marking the voucher as printed.
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "RV238"))
            Dim report As DevExpress.ExpressApp.Reports.XafReport = CType(rd.LoadReport(ObjectSpace), DevExpress.ExpressApp.Reports.XafReport)
            report.FilterString = "SerialNo = " & CurrentReceiptVoucher.SerialNo
            report.CreateDocument()
            report.ShowPreview()
        End If
        Finally
            osp.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Sets the invoice's type to Out_Patient and its status to the enum member مسدد as soon as the
    ''' view's controls exist.
    ''' </summary>
    Private Sub HospitalRevenueControlsCreated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim HRinvoice As tblRMISRevenueInvoiceH = View.CurrentObject
        HRinvoice.RInvoiceType = InvoiceType.Out_Patient
        HRinvoice.EnumProperty = InvoiceStatus.مسدد

    End Sub
    Private Sub MunicRevenueControlsCreated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The implicit conversion from View.CurrentObject throws an InvalidCastException if the
        ' view shows an object of another type.
        Dim MRinvoice As tblRMISRevenueInvoiceH = View.CurrentObject

    End Sub

    ''' <summary>
    ''' For each detail row of the saved request, calls RMISUpdateRequestRemarks with the request
    ''' serial, the row's document name and its note number. A request with no rows makes no call.
    ''' </summary>
    Private Sub RequestSaved(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim request As tblRMISRequests = View.CurrentObject
        For Each rmisD As RMISDBDetail In request.RMISDBDetails
            Dim result As SelectedData = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RMISUpdateRequestRemarks", New OperandValue(request.SerialNo), New OperandValue(rmisD.DocumentName), New OperandValue(rmisD.NoteNo))
        Next

    End Sub

    Private Sub MunicReceiptVoucherCreated(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ReceiptVoucherM As RMISReceiptVoucherH = View.CurrentObject

    End Sub

    Private Sub HospitalReceiptVoucherCreated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' CType throws if the current object is not a receipt voucher header. A Nothing current
        ' object passes through as Nothing.
        Dim ReceiptVoucherM As RMISReceiptVoucherH = CType(View.CurrentObject, RMISReceiptVoucherH)
    End Sub

    Private Sub NoteCancellationSaved(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

End Class
