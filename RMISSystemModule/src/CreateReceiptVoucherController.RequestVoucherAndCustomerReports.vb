' Builds a receipt voucher for the request in the current view and opens it in a modal window. It
' also opens report previews, filters two web list views to the signed-in user and sets agreement
' status. RequestReceiptVoucher_Execute copies the request's matching detail lines into a new
' object space. For each line it calls ApplyDiscount with the days since the request was sent,
' works out the amounts, and keeps a running total. Both report actions set CurrentUser, find a
' stored ReportDataV2 by display name, take its container handle, dispose that report object space
' and then hand the handle to the frame's ReportServiceController for preview.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.ReportsV2
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.XtraEditors.XtraMessageBox
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Helpers
Imports RMISSystem.Module.RMISReceiptVoucherH
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.XtraReports.UI


Partial Public Class CreateReceiptVoucherController
    Inherits ViewController
    ''' <summary>
    ''' The current object must be a tblRMISRequests. The voucher and the reloaded detail lines live
    ''' in a fresh object space, and the modal detail view is created on that same space, so nothing
    ''' is saved unless that view commits it.
    ''' </summary>
    Private Sub RequestReceiptVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RequestReceiptVoucher.Execute
        Dim Request = TryCast(View.CurrentObject, tblRMISRequests)
        Dim IO As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim RequestCash = IO.CreateObject(Of RMISReceiptVoucherH)

        ' Only detail lines whose customerNo equals the request customer's SerialNo count. Each
        ' one is fetched again by Oid inside IO, so edits and the Add below act on objects that IO
        ' owns, not on the view's copies.
        For Each CA In Request.RMISDBDetails
            If CA.customerNo = Request.Customer.SerialNo Then
                Dim existingCustomerCash = IO.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", CA.Oid))
                ' This is overwritten for every matching line, so the last matching line decides
                ' PatientNo.
                RequestCash.PatientNo = CA.CustomerName.SerialNo
                If Not IsNothing(Request.Customer.DiscountType) Then
                    ' TimeSpan.Days truncates, so 10.7 days since SendingDate gives 10. A future
                    ' SendingDate gives a negative count.
                    Dim DuraionTime As TimeSpan = Now.Subtract(Request.SendingDate)
                    Dim DiffDay As Integer = DuraionTime.Days
                    existingCustomerCash.Discount_Type = IO.FindObject(Of RMIS_DISCOUNT_TYPES)(CriteriaOperator.Parse("Oid ='" & Request.Customer.DiscountType.Oid.ToString & "'"))
                    existingCustomerCash.DiscountValue = ApplyDiscount(Request.Customer.DiscountType.DiscountType, Request.Customer.DiscountType.DiscountType2, CA.TotalAmount, existingCustomerCash.Discount_Type, DiffDay)
                    ' A zero result, as when no discount segment matches, also removes the
                    ' discount type from the line.
                    If existingCustomerCash.DiscountValue = 0 Then
                        existingCustomerCash.Discount_Type = Nothing
                    End If
                End If
                ' For دفعة_تحت_حساب the amount is just the negated total (total 500 gives -500).
                ' Previous payments and discount are ignored, and LocaAmount is not recomputed.
                If CA.VoucherType = ReceiptVoucherType.دفعة_تحت_حساب Then
                    existingCustomerCash.AmountToPaid = (existingCustomerCash.TotalAmount) * -1
                Else
                    ' Example: total 1000, previous payment 300 and discount 50 give 650; at a
                    ' currency rate of 1.5, LocaAmount is 975.
                    existingCustomerCash.AmountToPaid = existingCustomerCash.TotalAmount - existingCustomerCash.PrevPayment - existingCustomerCash.DiscountValue
                    existingCustomerCash.LocaAmount = (existingCustomerCash.AmountToPaid * existingCustomerCash.tblCurrency.RMISCurrencyRate)
                End If
                RequestCash.RMISDBDetails.Add(existingCustomerCash)
                ' The same status (SerialNo "0") is assigned again for each matching line.
                RequestCash.tblConfRMISReceiptVoucherStatus = CType(IO, XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
                ' The running total is kept in local currency and rounded to two decimals at each
                ' step. For example, 0 + 650 × 1.5 gives 975.00, and the next line is added on top
                ' of that.
                RequestCash.RMISDBSuammation = CDbl(Format(RequestCash.RMISDBSuammation + (existingCustomerCash.AmountToPaid * CA.tblCurrency.RMISCurrencyRate), "0.00"))
            End If
        Next
        ' The customer is looked up inside IO by SerialNo, so the voucher refers to an object from
        ' its own object space.
        RequestCash.Customer = CType(IO, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo ='" & Request.Customer.SerialNo.ToString & "'"))
        Dim showViewParameters = New ShowViewParameters()

        showViewParameters.CreatedView = Application.CreateDetailView(IO, "HospitalReceiptVoucherDetail_DetialView", True, RequestCash)
        showViewParameters.TargetWindow = TargetWindow.NewModalWindow
        showViewParameters.Context = TemplateContext.View
        Dim viewSource = New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(showViewParameters, viewSource)

    End Sub
    ''' <summary>
    ''' Scans DiscountType's segments in order and uses the first whose inclusive FromValue–ToValue
    ''' range contains the key. The key is NoOfd for خصم_فترة_تسديد and Value for خصم_مبالغ. نسبة
    ''' returns Value × segment Value / 100; مبلغ returns the segment Value as a flat amount. With
    ''' no match, or another type combination, it returns 0. Example: نسبة with خصم_مبالغ, Value
    ''' 2000 and a segment 1000–5000 worth 10 gives 200.
    ''' </summary>
    Private Function ApplyDiscount(ByVal DiscountType1 As DiscountTypes, ByVal DiscountType2 As DiscountTypes2, ByVal Value As Double, ByVal DiscountType As RMIS_DISCOUNT_TYPES, ByVal NoOfd As Integer) As Double
        Dim DiscountValue As Double

        If DiscountType1 = DiscountTypes.نسبة Then
            If DiscountType2 = DiscountTypes2.خصم_فترة_تسديد Then
                For Each DT In DiscountType.tblRMISDiscountSegmentses
                    ' Both bounds are inclusive, so where ranges overlap the earlier segment wins.
                    If NoOfd >= DT.FromValue And NoOfd <= DT.ToValue Then
                        DiscountValue = Value * (DT.Value / 100)
                        Exit For
                    End If
                Next
            ElseIf DiscountType2 = DiscountTypes2.خصم_مبالغ Then
                For Each DT In DiscountType.tblRMISDiscountSegmentses
                    If Value >= DT.FromValue And Value <= DT.ToValue Then
                        DiscountValue = Value * (DT.Value / 100)
                        Exit For
                    End If
                Next
            End If
        ElseIf DiscountType1 = DiscountTypes.مبلغ Then
            If DiscountType2 = DiscountTypes2.خصم_فترة_تسديد Then
                For Each DT In DiscountType.tblRMISDiscountSegmentses
                    If NoOfd >= DT.FromValue And NoOfd <= DT.ToValue Then
                        DiscountValue = DT.Value
                        Exit For
                    End If
                Next
            ElseIf DiscountType2 = DiscountTypes2.خصم_مبالغ Then
                For Each DT In DiscountType.tblRMISDiscountSegmentses
                    If Value >= CDbl(DT.FromValue) And Value <= CDbl(DT.ToValue) Then
                        DiscountValue = DT.Value
                        Exit For
                    End If
                Next
            End If
        End If

        Return DiscountValue
    End Function
    ''' <summary>
    ''' On the two web list views, the named criterion "Filter1" limits rows to those whose
    ''' CustomerName equals the current security user's Oid. Setting the same key again replaces the
    ''' earlier filter instead of adding another.
    ''' </summary>
    Private Sub CreateReceiptVoucherController_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If View.Id.Equals("webChartData_listview") Or View.Id.Equals("web_listview") Then
            Dim CU = (CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId))
            CType(View, ListView).CollectionSource.Criteria("Filter1") = CriteriaOperator.Parse("CustomerName ='" & CU.Oid.ToString & "'")
        End If
    End Sub


    Private Sub WebCustomerData_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles WebCustomerData.Execute
        ' Stores the tblRMISCustomer whose Oid equals the current security user's Oid in
        ' CurrentUser before the report is opened.
        CurrentUser = CType(ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.FindObject(Of tblRMISCustomer) _
            (CriteriaOperator.Parse("Oid = '" & CType(ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser) _
                (DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "'"))
        ' This object space is used only to find the report and read its handle; it is disposed
        ' before the preview because only the handle string is needed.
        Dim IO = ReportDataProvider.ReportObjectSpaceProvider.CreateObjectSpace(GetType(DevExpress.Persistent.BaseImpl.ReportDataV2))
        Dim rd As IReportDataV2 = IO.FindObject(Of ReportDataV2)(CriteriaOperator.Parse("DisplayName =?", "WebCustomerData"))
        Dim reportHandle As String = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.GetReportContainerHandle(rd)
        IO.Dispose()
        Dim reportcontroller As DevExpress.ExpressApp.ReportsV2.ReportServiceController = Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController)()
        reportcontroller.ShowPreview(reportHandle)
    End Sub
    Private Sub HospitalCustomerAccount_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles HospitalCustomerAccount.Execute
        Dim Customer = TryCast(View.CurrentObject, tblRMISCustomer)
        ' The selected customer becomes CurrentUser before the report is previewed.
        CurrentUser = Customer
        Dim IO = ReportDataProvider.ReportObjectSpaceProvider.CreateObjectSpace(GetType(DevExpress.Persistent.BaseImpl.ReportDataV2))
        Dim rd As IReportDataV2 = IO.FindObject(Of ReportDataV2)(CriteriaOperator.Parse("DisplayName =?", "HospitalCustomer"))
        Dim reportHandle As String = DevExpress.ExpressApp.ReportsV2.ReportDataProvider.ReportsStorage.GetReportContainerHandle(rd)
        IO.Dispose()
        Dim reportcontroller As DevExpress.ExpressApp.ReportsV2.ReportServiceController = Frame.GetController(Of DevExpress.ExpressApp.ReportsV2.ReportServiceController)()
        reportcontroller.ShowPreview(reportHandle)
    End Sub
    ''' <summary>
    ''' Acts only when the filter object has a customer. It then refreshes the list editor with Id
    ''' "CustomerData" and reloads the filter's CustomerData collection so the list shows current
    ''' data.
    ''' </summary>
    Private Sub RefreshData_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RefreshData.Execute
        Dim Filter = TryCast(View.CurrentObject, RMISFilterObject)
        If Not IsNothing(Filter.Customer) Then
            For Each item As ListPropertyEditor In TryCast(View, DetailView).GetItems(Of ListPropertyEditor)()
                If item.Id.Equals("CustomerData") Then
                    item.Refresh()
                    Filter.CustomerData.Reload()
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' The status goes straight to the RMIS_AGREEMENTS table through the session, not through
    ''' persistent objects. It is 0 on the cancellation view and 1 on the activation view, keyed by
    ''' the agreement's Oid; any other view changes nothing.
    ''' </summary>
    Private Sub UpdateAgreementNoteStatus_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles UpdateAgreementNoteStatus.Execute
        If View.Id.Equals("RMISAgreementCancellationNote1_DetailView") Then
            Dim AgreementCancellation = TryCast(View.CurrentObject, RMISAgreementCancellationNote)
            CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMIS_AGREEMENTS set AGREEMENT_STATUS = 0 where Oid ='" & AgreementCancellation.AgreementNo.Oid.ToString & "'")
        ElseIf View.Id.Equals("RMISAgreementActivation_DetailView") Then
            Dim AgreementActivation = TryCast(View.CurrentObject, RMISAgreementActivation)
            CType(ObjectSpace, XPObjectSpace).Session.ExecuteQuery("Update RMIS_AGREEMENTS set AGREEMENT_STATUS = 1 where Oid ='" & AgreementActivation.AgreementNo.Oid.ToString & "'")
        End If

    End Sub
End Class
