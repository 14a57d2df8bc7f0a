' Handles grid events and actions for the receipt-voucher controller. Grid cell edits either
' commit at once or recompute a running total over detail rows, and footer cells are painted by
' hand. Other actions open popup lists of revenue invoice details, pass the current user's pending
' invoices to a stored procedure, or fill a bill-creation object's DomainObjss list. Both fill
' actions first clear DomainObjss, then add one preselected DomainObj per matching customer,
' created in the view's own session. The transfer action acts on four list view ids only; the view
' id picks the invoice type code it uses.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Xpo.DB
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Data
Imports DevExpress.Utils.Menu

Partial Public Class CreateReceiptVoucherController
    Inherits ViewController

    ''' <summary>
    ''' Saves each cell edit at once: closes the active editor, posts the row to its object, then
    ''' commits the whole object space, so any other pending changes in the same space are saved
    ''' with it.
    ''' </summary>
    Private Sub cellChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        ' The list editor's control is cast to a GridControl, so this handler only works while the
        ' view is a ListView shown by the grid editor.
        Dim gridControl As DevExpress.XtraGrid.GridControl = CType(CType(Me.View, DevExpress.ExpressApp.ListView).Editor.Control, DevExpress.XtraGrid.GridControl)
        ' FocusedView is used instead of MainView so that an edit made in a detail (child) grid is
        ' posted from the view that owns it.
        gridViewCore1 = gridControl.FocusedView
        gridViewCore1.CloseEditor()
        gridViewCore1.UpdateCurrentRow()
        ObjectSpace.CommitChanges()
    End Sub
    ''' <summary>
    ''' Rebuilds DBSummation from zero on each cell change rather than adjusting it by the edited
    ''' cell, so the total stays right after any edit. Example: rows of 100 at rate 1 and 50 at rate
    ''' 2 give 100 + 100 = 200.
    ''' </summary>
    Private Sub CreditCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Dim revinv As RMISDBDetail = TryCast(Me.View.CurrentObject, RMISDBDetail)
        CN.DBSummation = 0
        For Each DB As RMISDBDetail In CN.RMISDBDetails
            ' Each row's AmountToPaid is converted by its currency's rate before being added; a
            ' row with no tblCurrency would throw here.
            CN.DBSummation += DB.AmountToPaid * DB.tblCurrency.RMISCurrencyRate
        Next
    End Sub

    ''' <summary>
    ''' Recomputes RMISDBSuammation from zero over all detail rows each time a cell changes,
    ''' converting each row by its currency rate.
    ''' </summary>
    Private Sub cellvalueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
        Dim revinv As RMISDBDetail = TryCast(Me.View.CurrentObject, RMISDBDetail)
        RV.RMISDBSuammation = 0
        For Each DB As RMISDBDetail In RV.RMISDBDetails
            ' Format rounds the running total to two decimals after every addition, not just at
            ' the end. Example: two rows of 3 at rate 0.3333 give 0.9999, stored as 1.00, then
            ' 1.9999, stored as 2.00.
            RV.RMISDBSuammation = Format(RV.RMISDBSuammation + DB.AmountToPaid * DB.tblCurrency.RMISCurrencyRate, "0.00")
        Next
        If Not IsNothing(RV.Customer.DiscountType) Then
            If RV.Customer.DiscountType.DiscountType2 = DiscountTypes2.خصم_فترة_تسديد Then
                Dim lagLen As Integer = System.DateTime.Now.Subtract(revinv.NoteDate).TotalDays
                For Each discount In RV.Customer.DiscountType.tblRMISDiscountSegmentses
                    If lagLen < discount.ToValue Then
                        If RV.Customer.DiscountType.DiscountType = DiscountTypes.نسبة Then
                        ElseIf RV.Customer.DiscountType.DiscountType = DiscountTypes.مبلغ Then
                        End If
                        Exit For
                    End If
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Custom-draws a grid footer cell: a raised 3D border, a vertical gradient fill inside it,
    ''' then the display text in bold.
    ''' </summary>
    Private Sub FooterCellColor(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs)
        Dim height As Int32 = e.Bounds.Height
        Dim br As System.Drawing.Brush = e.Cache.GetGradientBrush(e.Bounds, Color.Wheat, Color.FloralWhite, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
        Dim bounds As Rectangle = e.Bounds
        ControlPaint.DrawBorder3D(e.Graphics, bounds, Border3DStyle.RaisedInner)
        ' Shrinks the rectangle by one pixel on every side so the gradient does not paint over the
        ' border. Example: a 100 by 20 cell gets a 98 by 18 fill.
        bounds.Inflate(-1, -1)
        e.Graphics.FillRectangle(br, bounds)
        ' A further two pixels come off each side horizontally only, as text padding; the 98 by 18
        ' fill leaves a 94 by 18 text area.
        bounds.Inflate(-2, 0)
        ' The bold font is taken from the paint cache and assigned before the text is
        ' drawn.
        e.Appearance.Font = e.Cache.GetFont(e.Appearance.Font, FontStyle.Bold)
        e.Appearance.DrawString(e.Cache, e.Info.DisplayText, bounds)
        ' Handled stops the grid from drawing its default footer over this painting.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Shows revenue invoice details in a modal popup, limited to RevenueStatus 1 or 2.
    ''' </summary>
    Private Sub InByCurrency_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles InByCurrency.Execute
        Dim popupObjectSpace As IObjectSpace
        ' A new object space is created so that objects loaded in the popup are kept apart from
        ' this view's unsaved changes.
        popupObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim newRVcoll As CollectionSource = Application.CreateCollectionSource(popupObjectSpace, GetType(tblRMISRevenueInvoiceD), "Currency_RevenueInvoice_ListView")
        ' Criteria changes are wrapped in Begin/EndUpdateCriteria so the collection reloads once,
        ' after the filter is in place.
        newRVcoll.BeginUpdateCriteria()
        newRVcoll.Criteria.Add("revstatus", CriteriaOperator.Parse("RevenueStatus = 1 Or RevenueStatus = 2"))
        newRVcoll.EndUpdateCriteria()
        Dim parameters As ShowViewParameters = New ShowViewParameters()
        parameters.CreatedView = Application.CreateListView("Currency_RevenueInvoice_ListView", newRVcoll, True)
        parameters.TargetWindow = TargetWindow.NewModalWindow
        parameters.Context = TemplateContext.PopupWindow
        ' The DialogController supplies the popup's accept and cancel actions.
        parameters.Controllers.Add(Application.CreateController(Of DialogController)())
        ' Frame is passed as the source, so the popup opens relative to this controller's window.
        Dim viewSource As ShowViewSource = New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(parameters, viewSource)
    End Sub

    ''' <summary>
    ''' Same popup pattern as InByCurrency_Execute but with a different list view id and no status
    ''' filter, so all revenue invoice details are listed.
    ''' </summary>
    Private Sub InByRevenue_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles InByRevenue.Execute
        Dim popupObjectSpace As IObjectSpace
        popupObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        Dim newRVcoll As CollectionSource = Application.CreateCollectionSource(popupObjectSpace, GetType(tblRMISRevenueInvoiceD), "Revneues_RevenueInvoiceDetail_ListView")
        Dim parameters As ShowViewParameters = New ShowViewParameters
        parameters.CreatedView = Application.CreateListView("Revneues_RevenueInvoiceDetail_ListView", newRVcoll, True)
        parameters.TargetWindow = TargetWindow.NewModalWindow
        parameters.Context = TemplateContext.PopupWindow
        parameters.Controllers.Add(Application.CreateController(Of DialogController))
        Dim viewSource As ShowViewSource = New ShowViewSource(Me.Frame, Nothing)
        Application.ShowViewStrategy.ShowView(parameters, viewSource)
    End Sub

    ''' <summary>
    ''' The current view id decides which invoice type code is counted and passed to the stored
    ''' procedure. For any other view id nothing happens.
    ''' </summary>
    Private Sub TransferBillsToFund_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles TransferBillsToFund.Execute
        If Me.View.Id.Equals("PrePaidInvoices_ListView") Then
            ' Counts RMISDBDetail rows for type 5 that the current user created, have
            ' tranferStatus 1 and are named Revenue Invoice. The count is read from the first cell
            ' of the first row of the first result set.
            Dim rows As Integer = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1 and (Invoice_Type = 5 ) and CRUser ='" & TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "' and DocumentName ='Revenue Invoice'").ResultSet(0).Rows(0).Values(0)
            If rows > 0 Then
                ' The procedure receives the user's Oid, a label string and the same type code
                ' used in the count. Its returned data is not read.
                Dim sp As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteSproc("RMISTransferRevenueInvoices", New DevExpress.Data.Filtering.OperandValue() {New DevExpress.Data.Filtering.OperandValue(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New DevExpress.Data.Filtering.OperandValue("فواتير نظام الدفع المسبق"), New DevExpress.Data.Filtering.OperandValue(5)})
                DevExpress.XtraEditors.XtraMessageBox.Show("تمت عملية الترحيل بنجاح")
                ' Refresh reloads the object space so the list shows the rows as the procedure
                ' left them.
                Me.ObjectSpace.Refresh()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).UserName.ToString & " لا يوجد فواتير دفع مسبق غير مرحلة للمستخدم ")
            End If
        ElseIf Me.View.Id.Equals("tblRMISRevenueInvoiceH_ListView") Then
            ' Same count for type 0, further limited to rows whose RevenueName points to a
            ' tblRMISRevenue with Revenue_Status 1 or 2.
            Dim rows As Integer = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1 and (Invoice_Type = 0 ) and CRUser ='" & TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "' and DocumentName ='Revenue Invoice' And RevenueName In (Select Oid from tblRMISRevenue where Revenue_Status  = 1 Or Revenue_Status  = 2)").ResultSet(0).Rows(0).Values(0)
            If rows > 0 Then
                Dim sp As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteSproc("RMISTransferRevenueInvoices", New DevExpress.Data.Filtering.OperandValue() {New DevExpress.Data.Filtering.OperandValue(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New DevExpress.Data.Filtering.OperandValue(" RMIS فواتير دورية"), New DevExpress.Data.Filtering.OperandValue(0)})
                DevExpress.XtraEditors.XtraMessageBox.Show("تمت عملية الترحيل بنجاح")
                ' This branch refreshes through the frame's RefreshController action rather than
                ' refreshing the object space directly.
                Me.Frame.GetController(Of RefreshController).RefreshAction.DoExecute()
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).UserName.ToString & " لا يوجد فواتير غير مرحلة للمستخدم ")
            End If
        ElseIf Me.View.Id.Equals("HospitalStudentsPeriodicInvoices_ListView") Then
            ' Type 4 count, without the revenue status condition used for type 0.
            Dim rows As Integer = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1 and (Invoice_Type = 4 ) and CRUser ='" & TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "' and DocumentName ='Revenue Invoice' ").ResultSet(0).Rows(0).Values(0)
            If rows > 0 Then
                ' This branch and the type 3 branch call a different procedure that takes only the
                ' user's Oid and the type code, with no label. Neither shows a message or
                ' refreshes after it runs.
                Dim sp As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteSproc("RMISTransferHospitalRevenueInvoices", New DevExpress.Data.Filtering.OperandValue() {New DevExpress.Data.Filtering.OperandValue(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New DevExpress.Data.Filtering.OperandValue(4)})
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).UserName.ToString & " لا يوجد فواتير غير مرحلة للمستخدم ")
            End If
        ElseIf Me.View.Id.Equals("HospitalMembersPeriodicInvoices_ListView") Then
            Dim rows As Integer = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteQuery("SELECT COUNT(Oid) from RMISDBDetail where tranferStatus = 1 and (Invoice_Type = 3 ) and CRUser ='" & TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid.ToString & "' and DocumentName ='Revenue Invoice' ").ResultSet(0).Rows(0).Values(0)
            If rows > 0 Then
                Dim sp As DevExpress.Xpo.DB.SelectedData = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.ExecuteSproc("RMISTransferHospitalRevenueInvoices", New DevExpress.Data.Filtering.OperandValue() {New DevExpress.Data.Filtering.OperandValue(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).Oid), New DevExpress.Data.Filtering.OperandValue(3)})
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show(TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId).UserName.ToString & " لا يوجد فواتير غير مرحلة للمستخدم ")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads a semicolon-delimited file chosen by the user into the current RMIS_CREATE_BILLS
    ''' object. Each line is expected to hold a customer SerialNo in field 0 and an amount in field
    ''' 1.
    ''' </summary>
    Private Sub ChooseFolder_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ChooseFolder.Execute
        Dim CB As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        Dim PathName As String

        Dim fdlg As OpenFileDialog = New OpenFileDialog
        fdlg.Title = "Open File Dialog"
        fdlg.InitialDirectory = "C:\"
        ' Both filter entries are the same, and FilterIndex 2 selects the second of them.
        fdlg.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        fdlg.FilterIndex = 2
        fdlg.RestoreDirectory = True

        If (fdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            PathName = fdlg.FileName
            If Not IsNothing(PathName) Then
                If Not IsNothing(CB.DomainObjss) Then
                    ' The For bound is evaluated once, so Count is taken before any removal and
                    ' the loop removes the first item that many times. Example: three items means
                    ' three removals of item 0, leaving the list empty.
                    For JJ = 0 To CB.DomainObjss.Count - 1
                        CB.DomainObjss.Remove(CB.DomainObjss(0))
                    Next
                End If
                Dim objReader As String()
                Dim strDelimiter As String = ";"
                ' The whole file is read once only to learn how many physical lines there are.
                ' The parser then reads the fields, at most one record for each of those lines.
                Dim lines As String() = System.IO.File.ReadAllLines(PathName)
                Dim NoOfLines As Integer = lines.Count()
                Dim parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(PathName)
                Using parser
                    parser.SetDelimiters({strDelimiter})
                    ' At most one ReadFields call per physical line. TextFieldParser skips blank
                    ' lines, so the parser can run out before the loop ends; the Nothing check
                    ' below handles that.
                    For i = 0 To lines.GetUpperBound(0)
                        objReader = parser.ReadFields
                        If IsNothing(objReader) Then Exit For
                        ' Lines whose SerialNo matches no tblRMISCustomer are skipped without any
                        ' message.
                        If Not IsNothing((TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.FindObject(Of tblRMISCustomer)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = ?", objReader(0).ToString))) Then
                            Dim Bil As DomainObj = New DomainObj((TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session)
                            Dim Cust As tblRMISCustomer = (TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session.FindObject(Of tblRMISCustomer)(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo = ?", objReader(0).ToString))
                            Bil.Selected = True
                            Bil.Customer = Cust
                            ' The amount field is a string and is converted implicitly; a line
                            ' with no second field or a non-numeric amount throws here.
                            Bil.Amount = objReader(1)
                            CB.DomainObjss.Add(Bil)
                        End If
                    Next
                End Using
                ' This message is shown once the file is read, however many lines matched a
                ' customer.
                DevExpress.XtraEditors.XtraMessageBox.Show("تمت عملية إنشاء السندات الإفتتاحية بنجاح")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills DomainObjss with one preselected DomainObj per customer of the chosen type. A revenue
    ''' and a customer type must both be set first; otherwise only a message is shown.
    ''' </summary>
    Private Sub MemStuData_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles MemStuData.Execute
        Dim CB As RMIS_CREATE_BILLS = TryCast(Me.View.CurrentObject, RMIS_CREATE_BILLS)
        If IsNothing(CB.REVENUE) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("يجب إختيار الإيراد أولاً")
        ElseIf IsNothing(CB.CustomersType) Then
            DevExpress.XtraEditors.XtraMessageBox.Show("يجب إختيار نوع الزبون")
        Else
            If Not IsNothing(CB.DomainObjss) Then
                ' Clears the list from the front with the count fixed at the start of the loop, as
                ' in ChooseFolder_Execute.
                For JJ = 0 To CB.DomainObjss.Count - 1
                    CB.DomainObjss.Remove(CB.DomainObjss(0))
                Next
            End If
            If CB.CustomersType = CustomerType.طلاب Then
                Dim Cust1 As CollectionSource = New CollectionSource(Me.ObjectSpace, GetType(tblRMISCustomer))
                ' This case keeps customers with a nonzero StudentNo.
                Cust1.Criteria.Add("StudentNo", CriteriaOperator.Parse("StudentNo <> 0 "))
                ' GetCount is checked first so that an empty result gives a message instead of an
                ' empty list.
                If Cust1.GetCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد طلاب مضافين إلى النظام")
                Else
                    For Each Cust As tblRMISCustomer In Cust1.Collection
                        Dim DomO As DomainObj = New DomainObj((TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session)
                        DomO.Customer = Cust
                        DomO.Selected = True
                        CB.DomainObjss.Add(DomO)
                    Next
                End If
            ElseIf CB.CustomersType = CustomerType.أعضاء Then
                Dim Cust1 As CollectionSource = New CollectionSource(Me.ObjectSpace, GetType(tblRMISCustomer))
                ' This case keeps customers with a nonzero MemberNo.
                Cust1.Criteria.Add("MemberNo", CriteriaOperator.Parse("MemberNo <> 0 "))
                If Cust1.GetCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد أعضاء مضافين إلى النظام")
                Else
                    For Each Cust As tblRMISCustomer In Cust1.Collection
                        Dim DomO As DomainObj = New DomainObj((TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session)
                        DomO.Customer = Cust
                        DomO.Selected = True
                        CB.DomainObjss.Add(DomO)
                    Next
                End If
            Else
                Dim Cust1 As CollectionSource = New CollectionSource(Me.ObjectSpace, GetType(tblRMISCustomer))
                ' Any other customer type keeps customers with either a nonzero MemberNo or a
                ' nonzero StudentNo; the "MemberNo" key only names the criterion.
                Cust1.Criteria.Add("MemberNo", CriteriaOperator.Parse("MemberNo <> 0 Or StudentNo <> 0"))
                If Cust1.GetCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("لا يوجد أعضاء وطلاب مضافين إلى النظام")
                Else
                    For Each Cust As tblRMISCustomer In Cust1.Collection
                        Dim DomO As DomainObj = New DomainObj((TryCast(Me.ObjectSpace, DevExpress.ExpressApp.Xpo.XPObjectSpace)).Session)
                        DomO.Customer = Cust
                        DomO.Selected = True
                        CB.DomainObjss.Add(DomO)
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub RMISDBDiscountValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)
    End Sub
End Class
