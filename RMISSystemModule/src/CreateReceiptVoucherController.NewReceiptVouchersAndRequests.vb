' Handles three toolbar actions on a customer filter screen: turning the selected debt lines into
' a receipt voucher, grouping them into a claim request, and passing a request's status to a
' stored procedure. Both creating actions follow one path. They copy the rows whose Selected flag
' is set from the filter object's CustomerData and reject an empty selection or a missing
' customer. They then build a new header in a fresh object space, re-fetch each line into that
' space and attach it, open the header in a modal detail view and reload CustomerData. The voucher
' handler picks its view, numbering and discount rules from the current view's Id. The status
' handler works on the request shown in the current view and refreshes the object space
' afterwards.
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Partial Public Class CreateReceiptVoucherController
    Inherits DevExpress.ExpressApp.ViewController


    ''' <summary>
    ''' Runs one of three branches chosen by the current view's Id; a view with any other Id does
    ''' nothing. Each branch makes the selection and customer checks before touching any data, so a
    ''' rejected call changes no action state and creates no object space.
    ''' </summary>
    Private Sub CReceiptVoucher_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CReceiptVoucher.Execute
        If View.Id.Equals("RMISFilterObject_DetailView") Then
            Dim FilterObject As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)
            Dim TotalAmountForSellectedDetails As Integer = 0
            ' The criteria matches no rows, so the collection starts empty and ends up holding
            ' only the lines added below.
            Dim SellectedDetails As DevExpress.Xpo.XPCollection(Of RMISDBDetail) = New XPCollection(Of RMISDBDetail)(CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session, CriteriaOperator.Parse("1 = 0"))
            For Each DBDetail In FilterObject.CustomerData
                If DBDetail.Selected Then
                    SellectedDetails.Add(DBDetail)
                End If
            Next
            ' The selection is checked before the customer, so an empty selection is reported
            ' first; either failure leaves the view unchanged.
            If SellectedDetails.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            If IsNothing(FilterObject.Customer) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' Adds a False entry under each key to the actions' enabled lists; an action stays
            ' disabled while any entry is False, so these keys must be set back to True or removed
            ' for the actions to work again.
            CCreditNote.Enabled.SetItemValue("MyReson", False)
            CreateDebitNoteAction.Enabled.SetItemValue("RV", False)
            ' The voucher is built in its own object space, so neither the header nor the edited
            ' lines touch the current view's object space; they reach the database only when the
            ' new space is committed.
            Dim newObjectSpace As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            Dim objCustomer As tblRMISCustomer = FilterObject.Customer
            Dim P As RMISReceiptVoucherH = newObjectSpace.CreateObject(Of RMISReceiptVoucherH)()
            For Each SDe In SellectedDetails
                ' Lines in any other invoice status are skipped without notice.
                If SDe.InvoiceStatus = InvoiceStatus.غير_مسدد Or SDe.InvoiceStatus = InvoiceStatus.مسدد_جزئي Then
                    ' A selected line that belongs to a different customer throws, abandoning the
                    ' half-built voucher before any view is opened.
                    If SDe.customerNo = FilterObject.Customer.SerialNo Then
                        ' Re-fetched by Oid in the new object space so the header and its lines
                        ' share one session; the selected object itself belongs to the view's
                        ' space and is not edited.
                        Dim PrePayment As RMISDBDetail = newObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", SDe.Oid))
                        ' Overwritten on every pass, so the header keeps the customer serial of
                        ' the last included line.
                        P.PatientNo = SDe.CustomerName.SerialNo
                        ' Outstanding balance: a line with TotalAmount 100 and PrevPayment 30 gets
                        ' AmountToPaid 70.
                        PrePayment.AmountToPaid = PrePayment.TotalAmount - PrePayment.PrevPayment
                        P.RMISDBDetails.Add(PrePayment)
                        TotalAmountForSellectedDetails += SDe.TotalAmount
                        P.tblConfRMISReceiptVoucherStatus = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
                        ' Running total in local currency, rounded to two decimals at each step: a
                        ' line paying 70 after discount at rate 1.5 adds 105.00.
                        P.RMISDBSuammation = Format(P.RMISDBSuammation + PrePayment.AmountToPaidAfterDiscount * SDe.tblCurrency.RMISCurrencyRate, "0.00")
                    Else
                        Throw New Exception
                    End If
                End If
            Next
            ' Looked up in the new session so the header does not reference a customer object from
            ' the view's session.
            P.Customer = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo ='" & FilterObject.Customer.SerialNo.ToString & "'"))
            Dim svp As New DevExpress.ExpressApp.ShowViewParameters()
            ' The True argument makes the new view the root view, so it owns the new object space.
            svp.CreatedView = Application.CreateDetailView(newObjectSpace, "Municipilities_DetailView", True, P)
            svp.TargetWindow = DevExpress.ExpressApp.TargetWindow.NewModalWindow
            svp.Context = DevExpress.ExpressApp.TemplateContext.View
            Dim dsp As New DevExpress.ExpressApp.ShowViewSource(Frame, Nothing)
            Application.ShowViewStrategy.ShowView(svp, dsp)
            ' Re-reads CustomerData from the data store so the filter's list shows the lines'
            ' current state.
            FilterObject.CustomerData.Reload()
        ElseIf View.Id.Equals("RMISHospitalFilterObject_DetailView") Then
            Dim FilterObject As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)
            Dim SellectedDetails As DevExpress.Xpo.XPCollection(Of RMISDBDetail) = New XPCollection(Of RMISDBDetail)(CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session, CriteriaOperator.Parse("1 = 0"))
            For Each DBDetail In FilterObject.CustomerData
                If DBDetail.Selected Then
                    SellectedDetails.Add(DBDetail)
                End If
            Next
            If SellectedDetails.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            If IsNothing(FilterObject.Customer) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            CCreditNote.Enabled.SetItemValue("MyReson", False)
            CreateDebitNoteAction.Enabled.SetItemValue("RV", False)
            Dim newObjectSpace As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            Dim objCustomer As tblRMISCustomer = FilterObject.Customer
            Dim P As RMISReceiptVoucherH = newObjectSpace.CreateObject(Of RMISReceiptVoucherH)()

            ' Numbers the voucher as the largest existing RTSerialNo for one receipt type number
            ' plus one; ISNULL turns an empty result into 0, so the first voucher gets 1 and a
            ' largest serial of 41 gives 42.
            If View.Id.Equals("MembersFilterObject_DetailView") Then
                P.ReceiptType = ReceiptVoucherType.هيئة_عامة
                P.RTSerialNo = CLng(CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from RMISReceiptVoucherH where ReceiptType = 6").ResultSet(0).Rows(0).Values(0) + 1)
            ElseIf View.Id.Equals("StudentsFilterObject_DetailView") Then
                P.ReceiptType = ReceiptVoucherType.كلية_التمريض
                P.RTSerialNo = CLng(CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from RMISReceiptVoucherH where ReceiptType = 7").ResultSet(0).Rows(0).Values(0) + 1)
            Else
                P.RTSerialNo = CLng(CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from RMISReceiptVoucherH where ReceiptType = 0").ResultSet(0).Rows(0).Values(0) + 1)
            End If

            For Each SDe In SellectedDetails
                If SDe.InvoiceStatus = InvoiceStatus.غير_مسدد Or SDe.InvoiceStatus = InvoiceStatus.مسدد_جزئي Then
                    If SDe.customerNo = FilterObject.Customer.SerialNo Then
                        Dim PrePayment As RMISDBDetail = newObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", SDe.Oid))
                        P.PatientNo = SDe.CustomerName.SerialNo
                        ' Lines of this voucher type get the negated total as AmountToPaid, e.g.
                        ' 50 becomes -50; all other lines get TotalAmount minus PrevPayment.
                        If SDe.VoucherType = ReceiptVoucherType.دفعة_تحت_حساب Then
                            PrePayment.AmountToPaid = PrePayment.TotalAmount * (-1)
                        Else
                            PrePayment.AmountToPaid = PrePayment.TotalAmount - PrePayment.PrevPayment
                        End If
                        ' Discounts apply only when the customer has a discount type; the type is
                        ' re-fetched by Oid so the line references the copy in the new session.
                        If Not IsNothing(objCustomer.DiscountType) Then
                            PrePayment.Discount_Type = newObjectSpace.FindObject(Of RMIS_DISCOUNT_TYPES)(CriteriaOperator.Parse("Oid ='" & objCustomer.DiscountType.Oid.ToString & "'"))
                            If objCustomer.DiscountType.DiscountType2 = DiscountTypes2.خصم_فترة_تسديد Then
                                ' Whole days since the line's NoteDate; assigning the Double
                                ' TotalDays to an Integer rounds it, so 29.6 days counts as 30.
                                Dim NumberOfDays As Integer = Date.Now.Subtract(SDe.NoteDate).TotalDays
                                ' Sorting by ToValue ascending makes the first segment whose
                                ' ToValue exceeds the day count the narrowest matching band.
                                Dim SegmentsSortingCollet As New DevExpress.Xpo.SortingCollection
                                SegmentsSortingCollet.Add(New DevExpress.Xpo.SortProperty("ToValue", DevExpress.Xpo.DB.SortingDirection.Ascending))
                                objCustomer.DiscountType.tblRMISDiscountSegmentses.Sorting = SegmentsSortingCollet
                                Dim count As Integer = objCustomer.DiscountType.tblRMISDiscountSegmentses.Count()
                                Dim i As Integer = 0
                                ' Worked case: with segments of ToValue 30 and 60 and 45 days
                                ' elapsed, the loop skips the first, matches the second and stops;
                                ' at 75 days neither matches, and the last-segment fallback sets
                                ' the discount to the line's LocalTotalAmount.
                                For Each Dis As tblRMISDiscountSegments In objCustomer.DiscountType.tblRMISDiscountSegmentses
                                    i += 1
                                    If NumberOfDays < Dis.ToValue Then
                                        ' Percentage types take that share of TotalAmount, e.g.
                                        ' 200 at a segment Value of 10 gives 20.00; amount types
                                        ' use the segment Value itself.
                                        If objCustomer.DiscountType.DiscountType = DiscountTypes.نسبة Then
                                            PrePayment.DiscountValue = Format((SDe.TotalAmount * (Dis.Value / 100)), "0.00")
                                        ElseIf objCustomer.DiscountType.DiscountType = DiscountTypes.مبلغ Then
                                            PrePayment.DiscountValue = Format(Dis.Value, "0.00")
                                        End If
                                        Exit For
                                    ElseIf i = count Then
                                        PrePayment.DiscountValue = PrePayment.LocalTotalAmount
                                    End If
                                Next
                            ElseIf objCustomer.DiscountType.DiscountType2 = DiscountTypes2.خصم_مبالغ Then
                                ' Amount bands test the line's TotalAmount instead of elapsed days
                                ' and take the first segment, in the collection's current order,
                                ' whose ToValue exceeds it; when none does, DiscountValue keeps
                                ' the value it already had.
                                For Each Dis As tblRMISDiscountSegments In objCustomer.DiscountType.tblRMISDiscountSegmentses
                                    If SDe.TotalAmount < Convert.ToDouble(Dis.ToValue) Then
                                        If objCustomer.DiscountType.DiscountType = DiscountTypes.نسبة Then
                                            PrePayment.DiscountValue = Format((SDe.TotalAmount * (Dis.Value / 100)), "0.00")
                                        ElseIf objCustomer.DiscountType.DiscountType = DiscountTypes.مبلغ Then
                                            PrePayment.DiscountValue = Format(Dis.Value, "0.00")
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        P.RMISDBDetails.Add(PrePayment)
                        P.tblConfRMISReceiptVoucherStatus = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
                        ' The same running local-currency total as the first branch, using this
                        ' line's discounted amount.
                        P.RMISDBSuammation = Format(P.RMISDBSuammation + PrePayment.AmountToPaidAfterDiscount * SDe.tblCurrency.RMISCurrencyRate, "0.00")
                    Else
                        Throw New Exception
                    End If
                End If
            Next
            P.Customer = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo ='" & FilterObject.Customer.SerialNo.ToString & "'"))
            Dim svp As New DevExpress.ExpressApp.ShowViewParameters()
            ' Hospital vouchers open in their own detail view; the rest mirrors the first branch.
            svp.CreatedView = Application.CreateDetailView(newObjectSpace, "HospitalReceiptVoucherDetail_DetialView", True, P)
            svp.TargetWindow = DevExpress.ExpressApp.TargetWindow.NewModalWindow
            svp.Context = DevExpress.ExpressApp.TemplateContext.View
            Dim dsp As New DevExpress.ExpressApp.ShowViewSource(Frame, Nothing)
            Application.ShowViewStrategy.ShowView(svp, dsp)
            FilterObject.CustomerData.Reload()
        ElseIf View.Id.Equals("MembersFilterObject_DetailView") Or View.Id.Equals("StudentsFilterObject_DetailView") Or View.Id.Equals("DonorsFilterObject_DetailView") Then
            Dim FilterObject As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)
            Dim SellectedDetails As DevExpress.Xpo.XPCollection(Of RMISDBDetail) = New XPCollection(Of RMISDBDetail)(CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session, CriteriaOperator.Parse("1 = 0"))
            For Each DBDetail In FilterObject.CustomerData
                If DBDetail.Selected Then
                    SellectedDetails.Add(DBDetail)
                End If
            Next
            If SellectedDetails.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            If IsNothing(FilterObject.Customer) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
                Exit Sub
            End If
            CCreditNote.Enabled.SetItemValue("MyReson", False)
            CreateDebitNoteAction.Enabled.SetItemValue("RV", False)
            Dim newObjectSpace As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
            Dim objCustomer As tblRMISCustomer = FilterObject.Customer
            Dim P As RMISReceiptVoucherH = newObjectSpace.CreateObject(Of RMISReceiptVoucherH)()

            ' Uses the same max-plus-one numbering as the hospital branch, only for the members
            ' and students views.
            If View.Id.Equals("MembersFilterObject_DetailView") Then
                P.ReceiptType = ReceiptVoucherType.هيئة_عامة
                P.RTSerialNo = CLng(CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from RMISReceiptVoucherH where ReceiptType = 6").ResultSet(0).Rows(0).Values(0) + 1)
            ElseIf View.Id.Equals("StudentsFilterObject_DetailView") Then
                P.ReceiptType = ReceiptVoucherType.كلية_التمريض
                P.RTSerialNo = CLng(CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteQuery("Select ISNULL(Max(RTSerialNo),0) from RMISReceiptVoucherH where ReceiptType = 7").ResultSet(0).Rows(0).Values(0) + 1)
            End If

            For Each SDe In SellectedDetails
                If SDe.InvoiceStatus = InvoiceStatus.غير_مسدد Or SDe.InvoiceStatus = InvoiceStatus.مسدد_جزئي Then
                    If SDe.customerNo = FilterObject.Customer.SerialNo Then
                        Dim PrePayment As RMISDBDetail = newObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", SDe.Oid))
                        P.PatientNo = SDe.CustomerName.SerialNo
                        ' Same sign rule as the hospital branch: lines of this voucher type carry
                        ' the negated total.
                        If SDe.VoucherType = ReceiptVoucherType.دفعة_تحت_حساب Then
                            PrePayment.AmountToPaid = PrePayment.TotalAmount * (-1)
                        Else
                            PrePayment.AmountToPaid = PrePayment.TotalAmount - PrePayment.PrevPayment
                        End If
                        P.RMISDBDetails.Add(PrePayment)
                        P.tblConfRMISReceiptVoucherStatus = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
                        P.RMISDBSuammation = Format(P.RMISDBSuammation + PrePayment.AmountToPaidAfterDiscount * SDe.tblCurrency.RMISCurrencyRate, "0.00")
                    Else
                        Throw New Exception
                    End If
                End If
            Next
            P.Customer = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo ='" & FilterObject.Customer.SerialNo.ToString & "'"))
            Dim svp As New DevExpress.ExpressApp.ShowViewParameters()
            svp.CreatedView = Application.CreateDetailView(newObjectSpace, "HospitalReceiptVoucherStuMemDetail_DetialView", True, P)
            svp.TargetWindow = DevExpress.ExpressApp.TargetWindow.NewModalWindow
            svp.Context = DevExpress.ExpressApp.TemplateContext.View
            Dim dsp As New DevExpress.ExpressApp.ShowViewSource(Frame, Nothing)
            Application.ShowViewStrategy.ShowView(svp, dsp)
            FilterObject.CustomerData.Reload()
        End If

    End Sub
    ''' <summary>
    ''' Builds a claim request for an insurance-type customer from the selected lines, pulls in
    ''' every debit line of the same note and document, and opens the request in a modal view.
    ''' </summary>
    Private Sub CRequestAction_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CRequestAction.Execute
        Dim FilterObject As RMISFilterObject = TryCast(View.CurrentObject, RMISFilterObject)
        Dim CurrentDetail As RMISDBDetail = TryCast(View.CurrentObject, RMISDBDetail)
        Dim TotalAmountForSellectedDetails As Integer = 0
        ' A CollectionSource with no criteria is filled from the object space, so the loop removes
        ' its first item once per initial item to empty it before the selected lines are added.
        Dim SellectedDetails As New DevExpress.ExpressApp.CollectionSource(Me.ObjectSpace, GetType(RMISDBDetail))
        For Count As Integer = 0 To (SellectedDetails.Collection.Count - 1)
            SellectedDetails.Remove(SellectedDetails.Collection(0))
        Next
        For Each DBDetail In FilterObject.CustomerData
            If DBDetail.Selected Then
                SellectedDetails.Add(DBDetail)
            End If
        Next
        Dim SellectdeCount As Integer = SellectedDetails.Collection.Count
        ' Counts selected lines with a non-empty Remarks; any such line blocks the request below.
        Dim SellectdeCountWithRemarks As Integer = 0
        For Each DBDetail As RMISDBDetail In SellectedDetails.Collection
            If Not String.IsNullOrEmpty(DBDetail.Remarks) Then
                SellectdeCountWithRemarks += 1
            End If
        Next
        If SellectdeCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(" يجب إختيار الفواتير التي ترغب بإضافتها إلى المطالبة", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        If IsNothing(FilterObject.Customer) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("يجب تحديد إسم الذمة أولاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Checked after the null test, since reading Customer_Type on a missing customer would
        ' throw.
        If Not (FilterObject.Customer.Customer_Type = CustomerTypeEnum.جهة_تأمين) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("الذمة المختارة ليست جهة تأمين ولا يمكن إنشاء مطالبة لها", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Rejects the whole selection if even one line has remarks, e.g. three selected lines with
        ' one remark block all three.
        If SellectdeCountWithRemarks > 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("بعض الفواتير المختارة تم اضافتها الى مطالبة سابقاً", "تحذير", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim newObjectSpace As DevExpress.ExpressApp.IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim objRequest As tblRMISRequests = newObjectSpace.CreateObject(Of tblRMISRequests)()
        ' Fetched by Oid in the new session so the request references the customer copy held
        ' there.
        objRequest.Customer = CType(newObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid='" & FilterObject.Customer.Oid.ToString & "'"))
        ' Nothing assigned to a Decimal is zero, so the sum starts at 0.
        Dim RequestTotalAmount As Decimal = Nothing
        For Each SDe As RMISDBDetail In SellectedDetails.Collection
            If SDe.InvoiceStatus = InvoiceStatus.غير_مسدد Or SDe.InvoiceStatus = InvoiceStatus.مسدد_جزئي Then
                ' Unlike the voucher handler, this skips a line of another customer without
                ' notice.
                If SDe.customerNo = FilterObject.Customer.SerialNo Then
                    ' Gathers every debit line ('D') with the same NoteNo and DocumentName as the
                    ' selected one, loaded from the new object space so they can be added to the
                    ' request.
                    Dim CustomerTransactionDetails As New DevExpress.ExpressApp.CollectionSource(newObjectSpace, GetType(RMISDBDetail))
                    CustomerTransactionDetails.BeginUpdateCriteria()
                    CustomerTransactionDetails.Criteria.Add("criteria1", CriteriaOperator.Parse("NoteNo = ? and DocumentName = ? and TransactionType = 'D'", SDe.NoteNo.ToString, SDe.DocumentName.ToString))
                    CustomerTransactionDetails.EndUpdateCriteria()
                    For Each ObjCustomerTransactionDetails As RMISDBDetail In CustomerTransactionDetails.Collection
                        ' Two selected lines from the same note find the same rows; the Contains
                        ' check adds and sums each row once, e.g. a note with rows of 40 and 60
                        ' adds 100, not 200.
                        If objRequest.RMISDBDetails.Contains(ObjCustomerTransactionDetails) Then Continue For
                        objRequest.RMISDBDetails.Add(ObjCustomerTransactionDetails)
                        RequestTotalAmount += ObjCustomerTransactionDetails.LocalTotalAmount
                    Next
                End If
            End If
        Next
        ' The request total is the sum of LocalTotalAmount over the distinct gathered rows.
        objRequest.TotalAmount = RequestTotalAmount
        Dim svp As New DevExpress.ExpressApp.ShowViewParameters()
        svp.CreatedView = Application.CreateDetailView(newObjectSpace, "tblRMISRequests_DetailView", True, objRequest)
        svp.TargetWindow = DevExpress.ExpressApp.TargetWindow.NewModalWindow
        svp.Context = DevExpress.ExpressApp.TemplateContext.View
        Dim dsp As New DevExpress.ExpressApp.ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(svp, dsp)
        FilterObject.CustomerData.Reload()
    End Sub
    ''' <summary>
    ''' Passes the current request's status to the stored procedure RMISUpdateRequestStatus with the
    ''' current user's Oid, the request SerialNo and its Request_Status, in that order.
    ''' </summary>
    Private Sub UpdateRequestStatus_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateRequestStatus.Execute
        Dim objRequest As tblRMISRequests = TryCast(View.CurrentObject, tblRMISRequests)
        ' The user is loaded by the security system's current user id and cast to the base user
        ' type to read its Oid.
        Dim TmpSelectedData As DevExpress.Xpo.DB.SelectedData = CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.ExecuteSproc("RMISUpdateRequestStatus", New DevExpress.Data.Filtering.OperandValue(CType(CType(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId), DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid), New DevExpress.Data.Filtering.OperandValue(objRequest.SerialNo), New DevExpress.Data.Filtering.OperandValue(objRequest.Request_Status))
        ' Reloads the object space so the view shows what the procedure changed in the database;
        ' the message follows only if the call returned without an exception.
        ObjectSpace.Refresh()
        DevExpress.XtraEditors.XtraMessageBox.Show("تم تحديث حالة المطالبة بنجاح")
    End Sub
End Class
