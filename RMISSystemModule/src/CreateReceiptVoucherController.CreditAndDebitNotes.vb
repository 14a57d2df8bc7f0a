' Builds debit notes and credit notes from the revenue detail rows selected in the current view,
' and posts or cancels credit notes. Each create handler copies the selected RMISDBDetail rows
' into a fresh object space, fills a new note header and its details there, and opens that note in
' a new detail view, so nothing is stored until that view commits. Creating one kind of note
' disables the other create actions under the "RV" key. CancelCreditNote_Execute shows a modal
' form whose OK handler, OkButtonClicked, reads the reason from the shared text and form fields,
' then runs stored procedures and direct SQL before refreshing ObjectSpace.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports FundAccountingSys.Module
Partial Public Class CreateReceiptVoucherController
  Inherits DevExpress.ExpressApp.ViewController


  ''' <summary>
  ''' Creates one debit note that reverses posted Receipt Voucher or Credit Note entries for the
  ''' filter's customer. Lines are read from ObjectSpace, and the note is built in the separate
  ''' space nos.
  ''' </summary>
  Private Sub CreateDebitNoteAction_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CreateDebitNoteAction.Execute
    Dim obj As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)
    Dim nos As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
    Dim count As Integer = 0
    ' This collection source is not filtered, so Rudb.List covers every RMISDBDetail that
    ' ObjectSpace loads, and only Selected rows are kept.
    Dim Rudb As New CollectionSource(ObjectSpace, GetType(RMISDBDetail))
    ' The "1 = 0" criteria gives an empty collection bound to the session, which is filled only by
    ' the Add calls below.
    Dim collRUDB As New DevExpress.Xpo.XPCollection(Of RMISDBDetail)(TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session, DevExpress.Data.Filtering.CriteriaOperator.Parse("1 = 0"))
    For Each item As RMISDBDetail In Rudb.List
      If item.Selected Then
        collRUDB.Add(item)
      End If
    Next

    If collRUDB.Count = 0 Then
      XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً")
      nos.Dispose()
      Return
    End If
    ' A customer whose SerialNo is 0 is treated the same as having no customer.
    If IsNothing(obj.Customer) OrElse obj.Customer.SerialNo = 0 Then
      XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً")
      nos.Dispose()
      Return
    End If
    ' These stay disabled under the "RV" key until something sets that key back to True.
    CReceiptVoucher.Enabled.SetItemValue("RV", False)
    CCreditNote.Enabled.SetItemValue("RV", False)
    Dim collcus As tblRMISCustomer = obj.Customer
    Dim doneNotes As New System.Collections.Generic.HashSet(Of String)
    Dim debit As tblRMISDebitNoteH = nos.CreateObject(Of tblRMISDebitNoteH)()
    For Each det In collRUDB
      If det.Selected And det.TranferStatus = InvoiceStatus2.مرحل And (det.DocumentName = "Receipt Voucher" Or det.DocumentName = "Credit Note") Then
        ' HashSet.Add returns False for a key it already holds, so each "NoteNo|DocumentName"
        ' pair, such as "15|Receipt Voucher", is reversed only once, even when several of its rows
        ' are selected.
        If det.customerNo = obj.Customer.SerialNo AndAlso doneNotes.Add(det.NoteNo.ToString & "|" & det.DocumentName.ToString) Then
          Dim Rudb1 As New CollectionSource(ObjectSpace, GetType(RMISDBDetail))
          Rudb1.BeginUpdateCriteria()
          ' Reloads every credit-side ('C') row of that document for this customer, including rows
          ' the user did not select.
          Rudb1.Criteria.Add("", DevExpress.Data.Filtering.CriteriaOperator.Parse("NoteNo = ? and DocumentName = ? " _
                             & "And TransactionType = 'C' and customerNo = ?", det.NoteNo.ToString, det.DocumentName.ToString, det.customerNo.ToString))
          Rudb1.EndUpdateCriteria()
          For Each item As RMISDBDetail In Rudb1.Collection
            ' Gets the same row inside nos, so the amount set on it below is saved along with the
            ' debit note.
            Dim DBDeatil As RMISDBDetail = nos.FindObject(Of RMISDBDetail)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Oid = ?", item.Oid))
            debit.CustomerID = item.CustomerName.SerialNo
            Dim DebitDetail As tblRMISDebitNoteD = nos.CreateObject(Of tblRMISDebitNoteD)()
            ' Referenced objects are looked up again by Oid in nos's session, because XPO links
            ' only objects that belong to the same session as the new detail.
            DebitDetail.Currency = TryCast(nos, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblCurrency)(CriteriaOperator.Parse("Oid = ?", item.tblCurrency.Oid.ToString()))
            DebitDetail.CurrencyRate = item.CurrencyRate
            DebitDetail.CrRevenueName = TryCast(nos, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("Oid = ?", item.RevenueName.Oid.ToString()))
            DebitDetail.crAmount = item.TotalAmount
            DebitDetail.LocalcrAmount = item.LocalTotalAmount
            DebitDetail.RMISDBDetails = TryCast(nos, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", item.Oid.ToString))
            If IsNothing(item.AgreementNo) = False Then

              DebitDetail.AgreementNo = TryCast(nos, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of RMIS_AGREEMENTS)(CriteriaOperator.Parse("Oid = ?", item.AgreementNo.Oid.ToString))
            End If
            DebitDetail.NoteNo = item.NoteNo
            DebitDetail.DocumentName = item.DocumentName
            ' Recomputes the local amount, for example 100 × 1.5 = 150, and adds it to the header
            ' total. TotalAmount therefore sums every reversed row.
            DBDeatil.LocaAmount = DBDeatil.TotalAmount * DBDeatil.CurrencyRate
            debit.TotalAmount = debit.TotalAmount + DBDeatil.LocaAmount

            debit.tblRMISDebitNoteDs.Add(DebitDetail)

            ' This is reassigned on every row, so the remark comes from the last document
            ' processed.
            debit.Remarks = det.NoteNo.ToString & " عكس " & det.DocumentName2.ToString & " رقم "



          Next
        End If
      End If
    Next
    Dim lvp As ShowViewParameters = New ShowViewParameters
    ' The view is built over nos, so the header, its details and the changed rows are stored only
    ' if the user saves there.
    lvp.CreatedView = Application.CreateDetailView(nos, "tblRMISDebitNoteH_DetailView", True, debit)
    lvp.TargetWindow = TargetWindow.NewWindow
    Dim ds As ShowViewSource = New ShowViewSource(Frame, Nothing)
    Application.ShowViewStrategy.ShowView(lvp, ds)

  End Sub

  ''' <summary>
  ''' Posts the current credit note through the RMISTransferCreditNoteToFund procedure, passing the
  ''' current user's Oid and the note's SerialNo.
  ''' </summary>
  Private Sub TransferCreditNote_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles TransferCreditNote.Execute
    Dim currentCreditNote As tblRMISCreditNoteH = TryCast(View.CurrentObject, tblRMISCreditNoteH)
    Try
      Dim lk As SelectedData = TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RMISTransferCreditNoteToFund", New OperandValue(CType(TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(
                                                        DevExpress.ExpressApp.SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid),
                                                        New OperandValue(currentCreditNote.SerialNo))
      ' Disables transfer and cancel under "MyReson" only after the procedure succeeds. When it
      ' throws, the catch shows a generic warning and both actions stay as they were.
      Frame.GetController(Of CreateReceiptVoucherController).Actions("TransferCreditNote").Enabled.SetItemValue("MyReson", False)
      Frame.GetController(Of CreateReceiptVoucherController).Actions("CancelCreditNote").Enabled.SetItemValue("MyReson", False)
      ' The procedure changes data outside the object space, so the view is reloaded to show it.
      ObjectSpace.Refresh()
      XtraMessageBox.Show("تم ترحيل الإشعار الدائن بنجاح وإنشاء سند قيد في النظام المالي", "نجاح العملية", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
    Catch ex As Exception
      XtraMessageBox.Show("حث خطأ ما يرجى المحاولة مرة أخرى", "تحذير", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' text and form are class fields shared with OkButtonClicked, which reads the reason and closes
  ''' the form.
  ''' </summary>
  Private Sub CancelCreditNote_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CancelCreditNote.Execute
    text = New System.Windows.Forms.TextBox()
    form = New Form()

    Dim okButton As Button = New Button()
    Dim cancelButton As Button = New Button()
    Dim mylbl As Label = New Label

    form.BackColor = Color.LightCyan
    form.Size = New Size(400, 170)
    form.StartPosition = FormStartPosition.CenterScreen

    okButton.Text = "موافق"
    mylbl.Text = ": سبب الإلغاء"

    ' With a 400×170 form this places OK at (300,100), Cancel at (210,100), the label at (300,10)
    ' and, below, the text box at (50,10).
    okButton.Location = New Point(form.Width - 100, form.Height - 70)

    cancelButton.Text = "الغاء الأمر"
    cancelButton.Location = New Point(form.Width - 190, form.Height - 70)
    mylbl.Location = New Point(okButton.Location.X, okButton.Location.Y - 90)

    text.Text = ""
    text.Width = 250
    text.Location = New Point(form.Width - 350, cancelButton.Location.Y - 90)
    form.MaximizeBox = False
    form.MinimizeBox = False
    AddHandler okButton.Click, AddressOf OkButtonClicked
    mylbl.Font = New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))


    ' Setting CancelButton lets both Esc and the Cancel button close the modal dialog without
    ' running the OK handler.
    form.CancelButton = cancelButton
    form.Controls.Add(okButton)
    form.Controls.Add(mylbl)
    form.Controls.Add(cancelButton)
    form.Controls.Add(text)
    ' ShowDialog blocks until the form closes, and the form is disposed only after that.
    form.ShowDialog()
    form.Dispose()


  End Sub
  Private Sub OkButtonClicked(ByVal sender As Object, ByVal e As EventArgs)
    ' In VB an empty string equals Nothing, so a blank reason also ends up here and the dialog
    ' stays open.
    If text.Text = Nothing Then
      XtraMessageBox.Show("لم يتم إلغاء السند لعدم إدخال سبب الإلغاء")
    Else

      Dim currentcreditNote As tblRMISCreditNoteH = TryCast(View.CurrentObject, tblRMISCreditNoteH)
      ' Cancels only a note whose status SerialNo is 0, the status CCreditNote_Execute gives new
      ' notes. For any other status nothing runs and the form stays open.
      If currentcreditNote.tblConfRMISCreditNoteStatus.SerialNo = 0 Then
        For Each det In currentcreditNote.RMISDBDetails
          ' For each linked detail, reads the first column of the first row of the matching
          ' credit-side RMISDBDetail, then passes it with the detail's PrevPayment, InvoiceStatus
          ' and DocumentName to RMISCancelCreditNote.
          Dim TotalAmount As Decimal = CDec(TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select TotalAmount from RMISDBDetail where NoteNo = @p0 and DocumentName = 'Credit Note' " _
                               & "and TransactionType = 'C' and RevenueName = @p1 and CustomerName = @p2 and CreditSerialNo = @p3",
                               New QueryParameterCollection(New OperandValue(currentcreditNote.SerialNo.ToString),
                                                            New OperandValue(det.RevenueName.Oid.ToString),
                                                            New OperandValue(currentcreditNote.tblRMISCustomer.Oid.ToString),
                                                            New OperandValue(det.CreditSerialNo.ToString)),
                               New String() {"@p0", "@p1", "@p2", "@p3"}).ResultSet(0).Rows(0).Values(0))
          Dim lk As SelectedData = TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RMISCancelCreditNote", New OperandValue(det.SerialNo), _
                                                                                                           New OperandValue(det.PrevPayment), _
                                                                                                           New OperandValue(TotalAmount), _
                                                                                                           New OperandValue(det.InvoiceStatus), _
                                                                                                           New OperandValue(det.DocumentName))

        Next
        ' Direct SQL sets the header to the status whose SerialNo is 2 and stores the typed reason
        ' in Remarks, bypassing the object space.
        TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Update tblRMISCreditNoteH set tblConfRMISCreditNoteStatus " _
                                 & " = (Select Oid from tblConfRMISCreditNoteStatus where SerialNo = 2) ,Remarks = @p0" _
                                 & " where Oid = @p1",
                                 New QueryParameterCollection(New OperandValue(text.Text.ToString),
                                                              New OperandValue(currentcreditNote.Oid.ToString)),
                                 New String() {"@p0", "@p1"})
        ' Marks every Credit Note row with this note number as TranferStatus 4, whatever its
        ' transaction type.
        TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("update RMISDBDetail set TranferStatus = 4 where NoteNo = @p0 and DocumentName = 'Credit Note'",
                                 New QueryParameterCollection(New OperandValue(currentcreditNote.SerialNo.ToString)),
                                 New String() {"@p0"})
        ' Refresh makes the view show the changes the SQL made.
        ObjectSpace.Refresh()
        XtraMessageBox.Show("تم إلغاء الإشعار الدائن بنجاح")

        form.Close()
        Return

      End If
    End If
  End Sub


  ''' <summary>
  ''' Builds a credit note in a new object space from the selected rows of the filter's CustomerData
  ''' and opens it for editing.
  ''' </summary>
  Private Sub CCreditNote_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles CCreditNote.Execute

    Dim nos1 As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
    Dim noteCustomer As tblRMISCustomer = Nothing
    Dim CreditDetail As tblRMISCreditNoteD = nos1.CreateObject(Of tblRMISCreditNoteD)()

    Dim obj As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)



    Dim collRUDB As New DevExpress.Xpo.XPCollection(Of RMISDBDetail)(TryCast(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session, DevExpress.Data.Filtering.CriteriaOperator.Parse("1 = 0"))

    For Each item As RMISDBDetail In obj.CustomerData
      If item.Selected Then
        collRUDB.Add(item)
      End If
    Next

    If collRUDB.Count = 0 Then
      XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تنبيه", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
      nos1.Dispose()
      Return
    End If
    ' Only a missing customer is rejected here. Unlike the debit path, a SerialNo of 0 is allowed.
    If IsNothing(obj.Customer) Then
      XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تنبيه", MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
      nos1.Dispose()
      Return
    End If
    CReceiptVoucher.Enabled.SetItemValue("RV", False)
    CreateDebitNoteAction.Enabled.SetItemValue("RV", False)

    Dim myCreditNoteH As tblRMISCreditNoteH = nos1.CreateObject(Of tblRMISCreditNoteH)()
    myCreditNoteH.tblRMISCreditNoteDs.Add(CreditDetail)


    For Each det In collRUDB
      ' Each selected row is fetched again in nos1, so it can belong to a header from that space.
      Dim DBDeatil As RMISDBDetail = nos1.FindObject(Of RMISDBDetail)(DevExpress.Data.Filtering.CriteriaOperator.Parse("Oid = ?", det.Oid))
      ' The open balance, for example 500 - 200 = 300, is what the note will pay.
      DBDeatil.AmountToPaid = DBDeatil.TotalAmount - DBDeatil.PrevPayment
      myCreditNoteH.RMISDBDetails.Add(DBDeatil)
      ' Ends holding the customer of the last selected row, and GetObject then brings that
      ' customer into nos1.
      noteCustomer = det.CustomerName

    Next
    myCreditNoteH.tblRMISCustomer = nos1.GetObject(noteCustomer)
    myCreditNoteH.CustomerID = noteCustomer.SerialNo
    ' Starts the note at the status whose SerialNo is 0, which is the state OkButtonClicked needs
    ' before it will cancel.
    myCreditNoteH.tblConfRMISCreditNoteStatus = TryCast(nos1, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblConfRMISCreditNoteStatus)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", "0"))
    Dim SumAmount As Double = 0
    For Each aa2 As RMISDBDetail In myCreditNoteH.RMISDBDetails
      ' Totals local amounts, for example 150 + 300 = 450, which becomes both DBSummation and the
      ' detail's Amount.
      SumAmount = SumAmount + aa2.LocaAmount


    Next
    myCreditNoteH.DBSummation = SumAmount
    Dim LVP As ShowViewParameters = New ShowViewParameters
    LVP.CreatedView = Application.CreateDetailView(nos1, "tblRMISCreditNoteH_DetailView", True, myCreditNoteH)
    ' The view already holds these same instances, so it shows the amount set here after its
    ' creation.
    CreditDetail.Amount = SumAmount
    myCreditNoteH.tblRMISCreditNoteDs.Add(CreditDetail)
    LVP.TargetWindow = TargetWindow.NewWindow
    Dim ds As ShowViewSource = New ShowViewSource(Frame, Nothing)
    Application.ShowViewStrategy.ShowView(LVP, ds)


  End Sub

End Class
