' Runs the revenue dashboards. When a municipal or hospital dashboard creates its controls, the
' controller puts a fresh FILTER_OBJECT into the filter item and hooks the revenue grids. It then
' adds an unbound "Check" column whose ticks are kept in a dictionary keyed by SerialNo. Changing
' the filter object narrows both grids to one customer and stores that customer's SerialNo in the
' shared CustNo. The three actions read the ticked rows of the first grid and build a receipt
' voucher, insurance claim or credit note in a separate object space, shown in a new window. On
' WebDashboard the controller only writes a greeting into the Text1 static text.
Imports System.ComponentModel
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Printing.Core
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Xpo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting
Imports RMISSystem.[Module]
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Win.Templates.Bars
Imports DevExpress.ExpressApp.Win
''' <summary>
''' As a ViewController(Of DashboardView), it activates only for dashboard views, so casting View to
''' CompositeView below always succeeds.
''' </summary>
Public Class DashboardViewController
    Inherits ViewController(Of DashboardView)

    Private components As IContainer
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As IContainer)
        Me.New()
        Container.Add(Me)
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components owns the three actions created in InitializeComponent, so disposing it
        ' disposes them too.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RV = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.RequestAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreditNoteAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'RV
        '
        Me.RV.Caption = "RVAction Button"
        Me.RV.Category = "RVActionCategory"
        Me.RV.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.RV.Id = "RVActionButton"
        Me.RV.ToolTip = Nothing
        '
        'RequestAction
        '
        Me.RequestAction.Caption = "Request Action"
        Me.RequestAction.Category = "RequestActionCat"
        Me.RequestAction.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.RequestAction.Id = "RequestAction"
        Me.RequestAction.ToolTip = Nothing
        '
        'CreditNoteAction
        '
        Me.CreditNoteAction.Caption = "Credit Note Action"
        Me.CreditNoteAction.Category = "CreditNoteCat"
        Me.CreditNoteAction.ConfirmationMessage = "هل أنت متأكد ؟"
        Me.CreditNoteAction.Id = "CreditNoteAction"
        Me.CreditNoteAction.ToolTip = Nothing

    End Sub
    ''' <summary>
    ''' Created in InitializeComponent and registered by the constructor; WithEvents lets the
    ''' Handles clauses below bind each Execute handler.
    ''' </summary>
    Friend WithEvents RV As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents RequestAction As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreditNoteAction As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' The revenue list (REVENUES or HospitalRevenues) that receives the check column and whose
    ''' ticks the actions read; listView2 holds the receipt/credit list of the same dashboard.
    ''' </summary>
    Private listView As ListView
    Private listView2 As ListView
    ''' <summary>
    ''' Shared across all controller instances; the last filter change or action run sets it. 0 means no customer
    ''' is selected, and the actions refuse to run with it.
    ''' </summary>
    Public Shared CustNo As Long
    ''' <summary>
    ''' Shared, and written only by RequestAction_Execute, and only when the filter has a customer.
    ''' </summary>
    Public Shared CustType As CustomerTypeEnum
    Private obj As FILTER_OBJECT
    ''' <summary>
    ''' Shared; set from whichever dashboard view last created its controls.
    ''' </summary>
    Public Shared Viewid As String
    ''' <summary>
    ''' These four are set only in Dashboard_ListView_ControlsCreated; the filter handler and all
    ''' actions use gridViewCore, so they need that event to have fired first.
    ''' </summary>
    Private gridControl As GridControl
    Private gridControl2 As GridControl
    Private gridViewCore As GridView
    Private gridViewCore2 As GridView
    ''' <summary>
    ''' The FILTER_OBJECT shown in the dashboard's filter item. If a view holds both FilterObject
    ''' and FilterObject2, the one met last in HandleDashBoardDetailView is kept.
    ''' </summary>
    Private filterObject As FILTER_OBJECT
    ''' <summary>
    ''' InitializeComponent must run first: RegisterActions receives components, which holds nothing
    ''' until the actions are created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' CustNo is shared, so another dashboard may have changed it; this re-derives it from this
    ''' controller's own filter. For example, a filter customer with SerialNo 1045 gives CustNo
    ''' 1045, and no filter object or no customer gives 0.
    ''' </summary>
    Private Sub RefreshCustNo()
        If filterObject IsNot Nothing AndAlso filterObject.Customer IsNot Nothing Then
            CustNo = filterObject.Customer.SerialNo
        Else
            CustNo = 0
        End If
    End Sub

    ''' <summary>
    ''' The greeting can only be written once Text1's control exists, so the handler waits for
    ''' ControlCreated. The view must contain an item with Id "Text1".
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        If View.Id.Equals("WebDashboard") Then
            Dim Statictext As ViewItem = CType(View, CompositeView).FindItem("Text1")
            AddHandler Statictext.ControlCreated, AddressOf statitext
        End If
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Removing the same handler on deactivation keeps a reactivated controller from writing
        ' the greeting through two subscriptions.
        If View.Id.Equals("WebDashboard") Then
            RemoveHandler CType(View, CompositeView).FindItem("Text1").ControlCreated, AddressOf statitext
        End If
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Only the two named dashboards are handled. The revenue list's ControlsCreated handler is
    ''' attached before HandleDashBoardDetailView builds the other items, so the grid hookup runs
    ''' whenever that list makes its controls.
    ''' </summary>
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        If View.Id.Equals("Munic_DashBoard") Then
            Viewid = View.Id.ToString()
            ' The REVENUES item must be a DashboardViewItem showing a ListView; otherwise TryCast
            ' yields Nothing and the Frame access throws.
            listView = CType(TryCast(CType(View, CompositeView).FindItem("REVENUES"), DashboardViewItem).Frame.View, ListView)
            AddHandler listView.ControlsCreated, AddressOf Dashboard_ListView_ControlsCreated
            HandleDashBoardDetailView()
        ElseIf View.Id.Equals("HospitalDashboared") Then
            Viewid = View.Id.ToString()
            listView = CType(TryCast(CType(View, CompositeView).FindItem("HospitalRevenues"), DashboardViewItem).Frame.View, ListView)
            AddHandler listView.ControlsCreated, AddressOf Dashboard_ListView_ControlsCreated
            HandleDashBoardDetailView()
        End If
    End Sub
    ''' <summary>
    ''' Walks every DashboardViewItem of the view and prepares it by Id. Each filter item gets a new
    ''' detail view over an unsaved FILTER_OBJECT created in its own object space, with its Changed
    ''' event wired to DashboardFilter. Each second-list item is forced to build its frame and grid
    ''' now, so listView2 is ready when the grid hookup reads it.
    ''' </summary>
    Public Function HandleDashBoardDetailView() As Object
        For Each item As DashboardViewItem In CType(View, CompositeView).GetItems(Of DashboardViewItem)()
            Select Case item.Id
                Case "FilterObject"
                    Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
                    ' The filter object lives in a separate object space that nothing commits, so
                    ' choosing a customer here never touches stored data.
                    Dim detailView As DetailView = Application.CreateDetailView(objectSpace, "FILTER_OBJECT_DetailView", True, objectSpace.CreateObject(Of FILTER_OBJECT)())
                    item.Frame.SetView(detailView)

                    ' CurrentObject is the FILTER_OBJECT just created above, taken back from the
                    ' frame as the object the filters will read.
                    filterObject = item.Frame.View.CurrentObject
                    Dim detailview2 = TryCast(item.Frame.View, DetailView)
                    ' Only this case forces the filter detail view to build its controls
                    ' immediately.
                    detailview2.CreateControls()
                    ' Every property change on the filter object re-runs DashboardFilter, which
                    ' refilters the grids and re-enables the actions.
                    AddHandler filterObject.Changed, AddressOf DashboardFilter
                Case "FilterObject2"
                    Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
                    Dim detailView As DetailView = Application.CreateDetailView(objectSpace, "FILTER_OBJECT_DetailView", True, objectSpace.CreateObject(Of FILTER_OBJECT)())
                    item.Frame.SetView(detailView)

                    filterObject = item.Frame.View.CurrentObject
                    AddHandler filterObject.Changed, AddressOf DashboardFilter
                Case "RV+DN"
                    ' CreateControl builds the item's frame so that Frame.View is available;
                    ' CreateControls then builds the list editor, whose Control becomes
                    ' gridControl2.
                    item.CreateControl()
                    listView2 = TryCast(item.Frame.View, ListView)
                    listView2.CreateControls()
                    AddHandler listView2.ControlsCreated, AddressOf Dashboard_ListView_ControlsCreated
                Case "HospitalReceiptVouchers+CreditNote"
                    item.CreateControl()
                    listView2 = TryCast(item.Frame.View, ListView)
                    listView2.CreateControls()
                    AddHandler listView2.ControlsCreated, AddressOf Dashboard_ListView_ControlsCreated
            End Select
        Next

    End Function
    ''' <summary>
    ''' Adds the unbound Boolean "Check" column to the revenue grid. The grid stores no values for
    ''' unbound columns, so CustomUnboundColumnData routes reads and writes to unboundCheckDataDec.
    ''' The editor's Click and Space-key handlers keep the dictionary in step with the ticks.
    ''' </summary>
    Private Sub AddCheckBox()
        ' Editor buttons in the grid appear only in the cell being edited.
        gridViewCore.ShowButtonMode = ShowButtonModeEnum.ShowOnlyInEditor
        Dim column As New GridColumn()
        column.FieldName = "Check"
        column.Caption = "اختيار"
        Dim itemCheckEdit As New RepositoryItemCheckEdit()
        itemCheckEdit.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        column.ColumnEdit = itemCheckEdit
        column.UnboundType = DevExpress.Data.UnboundColumnType.Boolean
        column.Visible = True
        gridViewCore.Columns.Add(column)
        ' Setting VisibleIndex to the column count after adding places the check column after
        ' every other visible column.
        column.VisibleIndex = gridViewCore.Columns.Count
        AddHandler column.ColumnEdit.Click, AddressOf columnCheck_Click
        AddHandler column.ColumnEdit.KeyDown, AddressOf columnCheck_KeyDown
        AddHandler gridViewCore.CustomUnboundColumnData, AddressOf GridView_Custom_UnboundColumnData
        ' Seeds an entry for every row, so each SerialNo already has a key when the grid first
        ' asks for a tick.
        FillUnboundCheckData()
    End Sub
#Region "AddCheckBox"

    ''' <summary>
    ''' Tick state per row, keyed by the row's SerialNo; rows sharing a SerialNo therefore share one
    ''' tick.
    ''' </summary>
    Dim unboundCheckDataDec As Dictionary(Of Long, Boolean) = New Dictionary(Of Long, Boolean)()
    Dim unboundCheckDataDec2 As Dictionary(Of Long, Boolean) = New Dictionary(Of Long, Boolean)()
    ''' <summary>
    ''' Attached to both lists, so it may run for either one. Both listView and listView2 must
    ''' already have built their editors, since both grids are read here.
    ''' </summary>
    Private Sub Dashboard_ListView_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        gridControl = DirectCast(listView.Editor.Control, GridControl)
        gridViewCore = CType(gridControl.FocusedView, GridView)
        gridControl2 = DirectCast(listView2.Editor.Control, GridControl)
        gridViewCore2 = CType(gridControl2.FocusedView, GridView)
        ' Clearing the filter shows every row until the next change of the filter object applies a
        ' customer criterion.
        gridViewCore.ActiveFilterCriteria = Nothing
        AddCheckBox()
    End Sub

    ''' <summary>
    ''' Rebuilds the dictionary with one False entry per object in listView's collection. For
    ''' example, rows with SerialNo 10, 11 and 12 give {10: False, 11: False, 12: False}. A repeated
    ''' SerialNo makes Dictionary.Add throw ArgumentException. The SerialNo access on List(i) is
    ''' late bound.
    ''' </summary>
    Private Sub FillUnboundCheckData()
        unboundCheckDataDec.Clear()
        For i As Integer = 0 To CInt(listView.CollectionSource.Collection.Count - 1)
            unboundcheckDataDec.Add(CLng(listView.CollectionSource.List(i).SerialNo), False)
        Next
    End Sub

    ''' <summary>
    ''' Skips the auto-filter row, which has no SerialNo. The value read is the tick before the
    ''' click; writing it back passes through the unbound-data handler, and then the dictionary
    ''' receives its negation as the new state. For example, an unticked row (False) ends as True.
    ''' </summary>
    Private Sub columnCheck_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not gridViewCore.IsFilterRow(gridViewCore.FocusedRowHandle) Then
            Dim [isChecked] As Object = gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, "Check")
            gridViewCore.SetRowCellValue(gridViewCore.FocusedRowHandle, "Check", [isChecked])
            unboundCheckDataDec(CLng(gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, "SerialNo"))) = CBool(Not [isChecked])
        End If
    End Sub

    ''' <summary>
    ''' The same toggle for the Space key, so keyboard ticking updates the dictionary the same way
    ''' as a mouse click.
    ''' </summary>
    Private Sub columnCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = System.Windows.Forms.Keys.Space Then
            If Not gridViewCore.IsFilterRow(gridViewCore.FocusedRowHandle) Then
                Dim [isChecked] As Object = gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, "Check")
                gridViewCore.SetRowCellValue(gridViewCore.FocusedRowHandle, "Check", [isChecked])
                unboundCheckDataDec(CLng(gridViewCore.GetRowCellValue(gridViewCore.FocusedRowHandle, "SerialNo"))) = CBool(Not [isChecked])
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves the "Check" column from the dictionary on reads and stores edits back into it. A row
    ''' whose SerialNo was not seeded by FillUnboundCheckData makes the read throw
    ''' KeyNotFoundException.
    ''' </summary>
    Private Sub GridView_Custom_UnboundColumnData(ByVal sender As Object, ByVal e As CustomColumnDataEventArgs)
        If e.Column.FieldName = "Check" Then
            If e.IsGetData Then
                e.Value = unboundCheckDataDec(CLng(e.Row.SerialNo))
            Else
                unboundCheckDataDec(CLng(e.Row.SerialNo)) = CBool(e.Value)
            End If
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Runs on every change of the filter object. With a customer chosen, CustNo takes its SerialNo
    ''' and both grids are filtered to customerNo equal to it; for example, SerialNo 1045 gives
    ''' customerNo ='1045'. With no customer, CustNo is 0 and the empty operator collection yields
    ''' no criterion, so the grids show all rows.
    ''' </summary>
    Private Sub DashboardFilter(ByVal sender As Object, ByVal e As ObjectChangeEventArgs)
        gridViewCore.ActiveFilterCriteria = Nothing
        If Not IsNothing(gridViewCore2) Then

            CType(gridViewCore2, GridView).ActiveFilterCriteria = Nothing
        End If
        ' The key must match the one RV_Execute uses to disable the actions, or both values stay in
        ' the Enabled list and the actions remain disabled.
        CreditNoteAction.Enabled.SetItemValue("MyReson", True)
        RequestAction.Enabled.SetItemValue("MyReson", True)

        Dim OperatorCollection As New CriteriaOperatorCollection
        If (Not IsNothing(filterObject.Customer)) Then
            CustNo = filterObject.Customer.SerialNo
            OperatorCollection.Add(CriteriaOperator.Parse("customerNo ='" & filterObject.Customer.SerialNo & "'"))
        Else
            CustNo = 0
        End If
        ' The same combined criterion goes to the second grid below, so both lists always show the
        ' same customer.
        gridViewCore.ActiveFilterCriteria = CriteriaOperator.And(CriteriaOperator.And(OperatorCollection))


        If Not IsNothing(gridViewCore2) Then

            CType(gridViewCore2, GridView).ActiveFilterCriteria = CriteriaOperator.And(CriteriaOperator.And(OperatorCollection))
        End If
    End Sub
    ''' <summary>
    ''' Builds a receipt voucher from the ticked invoices. It disables CreditNoteAction and
    ''' RequestAction under the same "MyReson" key; both are enabled again by the next filter
    ''' change.
    ''' </summary>
    Private Sub RV_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RV.Execute
        ' get dataFrom chechBoxed 
        RefreshCustNo()
        Dim Summaytion As Integer = 0
        ' A CollectionSource over RMISDBDetail starts with the stored objects of that type. The
        ' loop removes the first item once per loaded item, leaving an empty list that will hold
        ' only the ticked rows.
        Dim SelectedStaffCollection2 As New CollectionSource(Me.ObjectSpace, GetType(RMISDBDetail))
        For i As Integer = 0 To (SelectedStaffCollection2.Collection.Count - 1)
            SelectedStaffCollection2.Remove(SelectedStaffCollection2.Collection(0))
        Next
        ' Only visible row handles are scanned, so ticked rows hidden by the current customer
        ' filter are not collected.
        Dim longitem As Integer = gridviewCore.RowCount - 1
        For i As Integer = 0 To longitem
            Dim item = gridViewCore.GetRowCellValue(i, gridViewCore.Columns("Check"))
            If CBool(item) Then

                Dim selectedRow As RMISDBDetail = TryCast(gridviewCore.GetRow(i), RMISDBDetail)
                ' Each ticked row is re-fetched by Oid so the collection holds objects of this
                ' controller's ObjectSpace.
                Dim selectedBo As RMISDBDetail = Me.ObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", selectedRow.Oid))
                SelectedStaffCollection2.Add(selectedBo)
            End If

        Next


        Dim itemNo2 As Integer = SelectedStaffCollection2.Collection.Count


        ' The checks run in a fixed order: no ticked row first, then no customer. Either one shows
        ' a warning and returns, leaving both other actions enabled.
        If itemNo2 = 0 Then

            XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        ElseIf (CustNo = 0) Then
            XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        Else
            ' Disabling happens only after both checks pass.
            CreditNoteAction.Enabled.SetItemValue("MyReson", False)
            RequestAction.Enabled.SetItemValue("MyReson", False)
            ' The voucher and every change to the detail rows are made in a new object space,
            ' which the new window's detail view edits.
            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
            ' The branch depends on this controller's own View.
            If (View.Id.Equals("Munic_DashBoard")) Then
                Dim cust = filterObject.Customer
                Dim RV = objSpace.CreateObject(Of RMISReceiptVoucherH)()
                For Each item As RMISDBDetail In SelectedStaffCollection2.Collection

                    ' Only rows in one of the two listed InvoiceStatus values are taken; rows in
                    ' any other status are skipped without a message.
                    If (item.InvoiceStatus = InvoiceStatus.غير_مسدد Or item.InvoiceStatus = InvoiceStatus.مسدد_جزئي) Then

                        ' A ticked row of a customer other than CustNo throws, ending the action
                        ' after the other two actions were already disabled.
                        If (item.customerNo = CustNo) Then

                            Dim selectedBo As RMISDBDetail = objSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", item.Oid))
                            ' Set on every taken row, so the last taken row's customer decides
                            ' PatientNo.
                            RV.PatientNo = item.CustomerName.SerialNo
                            'Calculate Value for Future Case
                            selectedBo.AmountToPaid = selectedBo.TotalAmount - selectedBo.PrevPayment
                            selectedBo.AmountToPaidAfterDiscount = selectedBo.AmountToPaid - selectedBo.DiscountValue
                            RV.RMISDBDetails.Add(selectedBo)
                            Summaytion = Summaytion + item.TotalAmount
                            If (Not IsNothing(item.RevenueName.Discount_Type)) Then
                                If (item.RevenueName.Discount_Type.DiscountType2 = DiscountTypes2.خصم_فترة_تسديد) Then
                                    Dim DiffDate As Integer = System.DateTime.Now.Subtract(item.NoteDate).TotalDays
                                    If (item.RevenueName.Discount_Type.DiscountType = DiscountTypes.مبلغ) Then

                                    End If
                                End If
                            End If

                            RV.tblConfRMISReceiptVoucherStatus = TryCast(objSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))
                            ' Adds each row's discounted amount times its currency rate, formatted
                            ' to two decimals. For example, 250 at rate 1.5 adds 375, and a
                            ' further 100 at rate 1 gives 475.00.
                            RV.RMISDBSuammation = Format(RV.RMISDBSuammation + selectedBo.AmountToPaidAfterDiscount * item.tblCurrency.RMISCurrencyRate, "0.00")

                        Else
                            Throw New Exception
                        End If
                    End If
                Next
                ' The customer is looked up by SerialNo inside objSpace, so the voucher refers to
                ' an object of its own object space.
                RV.Customer = TryCast(objSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo ='" & CustNo.ToString() & "'"))
                Dim showViewParameters = New ShowViewParameters
                showViewParameters.CreatedView = Application.CreateDetailView(objSpace, "Municipilities_DetailView", True, RV)
                ' The voucher opens in a new window with this frame as its source; nothing is
                ' saved until that view commits.
                showViewParameters.TargetWindow = TargetWindow.NewWindow

                Dim showViewSource As ShowViewSource = New ShowViewSource(Frame, Nothing)
                Me.Application.ShowViewStrategy.ShowView( _
                        showViewParameters, _
                        showViewSource)
            ElseIf (View.Id.Equals("HospitalDashboared")) Then
                ' The hospital branch sets PatientNo once from the filter customer. Each ticked
                ' row pulls in its whole note rather than the single row.
                Dim cust = filterObject.Customer
                Dim RV = objSpace.CreateObject(Of RMISReceiptVoucherH)()
                RV.PatientNo = filterObject.Customer.SerialNo
                Dim SummedNotes As New HashSet(Of Tuple(Of String, String))
                For Each item As RMISDBDetail In SelectedStaffCollection2.Collection

                    If (item.InvoiceStatus = InvoiceStatus.غير_مسدد Or item.InvoiceStatus = InvoiceStatus.مسدد_جزئي) Then

                        If (item.customerNo = CustNo) Then

                            ' Loads every row in objSpace with the same NoteNo and DocumentName
                            ' and TransactionType 'D', so ticking one line of a note brings all of
                            ' that note's lines into the voucher.
                            Dim SelectedStaffCollection As New CollectionSource(objSpace, GetType(RMISDBDetail))
                            SelectedStaffCollection.BeginUpdateCriteria()
                            SelectedStaffCollection.Criteria.Add("criteria1", CriteriaOperator.Parse("NoteNo = ? and DocumentName = ? and TransactionType = 'D'", item.NoteNo.ToString(), item.DocumentName.ToString()))
                            SelectedStaffCollection.EndUpdateCriteria()
                            For Each Revenue As RMISDBDetail In SelectedStaffCollection.Collection
                                RV.RMISDBDetails.Add(Revenue)
                                ' AmountToPaid is reset to TotalAmount minus PrevPayment for each
                                ' collected row, as in the municipal branch.
                                Revenue.AmountToPaid = Revenue.TotalAmount - Revenue.PrevPayment
                                Summaytion = Summaytion + item.TotalAmount
                                If (Not IsNothing(cust.DiscountType)) Then
                                    If (cust.DiscountType.DiscountType2 = DiscountTypes2.خصم_فترة_تسديد) Then
                                        Dim NowDate As DateTime = System.DateTime.Now
                                        For Each DateItem As RMISDBDetail In SelectedStaffCollection2.Collection
                                            ' The age in days is converted to Integer with
                                            ' rounding; for example, 40.6 days becomes 41.
                                            Dim DiffDate As Integer = NowDate.Subtract(DateItem.NoteDate).TotalDays
                                            Dim Sort As New DevExpress.Xpo.SortingCollection
                                            Sort.Add(New DevExpress.Xpo.SortProperty("ToValue", DevExpress.Xpo.DB.SortingDirection.Ascending))
                                            ' The segments are sorted by ascending ToValue, so the
                                            ' loop below stops at the smallest bound above the
                                            ' age. For example, an age of 40 with bounds 30, 60
                                            ' and 90 stops at 60.
                                            cust.DiscountType.tblRMISDiscountSegmentses.Sorting = Sort
                                            Dim MaxSegConut = cust.DiscountType.tblRMISDiscountSegmentses.Count
                                            Dim CountersegInsideloop = 0
                                            For Each segItem As tblRMISDiscountSegments In cust.DiscountType.tblRMISDiscountSegmentses
                                                CountersegInsideloop = CountersegInsideloop + 1
                                                If DiffDate < segItem.ToValue Then
                                                    If (cust.DiscountType.DiscountType = DiscountTypes.نسبة) Then

                                                    ElseIf (cust.DiscountType.DiscountType = DiscountTypes.مبلغ) Then

                                                    End If
                                                    Exit For
                                                ElseIf (CountersegInsideloop = MaxSegConut) Then

                                                End If
                                            Next
                                        Next

                                    End If
                                End If

                            Next
                            ' The LocaAmount of every row collected for this note is added once,
                            ' however many of its invoices are ticked.
                            If SummedNotes.Add(Tuple.Create(item.NoteNo.ToString(), item.DocumentName.ToString())) Then
                                For Each SummedItem As RMISDBDetail In SelectedStaffCollection.Collection
                                    RV.RMISDBSuammation = RV.RMISDBSuammation + SummedItem.LocaAmount
                                Next
                            End If
                            ' The status whose SerialNo is "0" is looked up in the voucher's own
                            ' session.
                            RV.tblConfRMISReceiptVoucherStatus = TryCast(objSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISReceiptVoucherStatus)(New BinaryOperator("SerialNo", "0"))

                        Else
                            Throw New Exception
                        End If
                    End If
                Next
                Dim showViewParameters = New ShowViewParameters
                showViewParameters.CreatedView = Application.CreateDetailView(objSpace, "Hospital_ReceiptVoucher_DetailView", True, RV)
                showViewParameters.TargetWindow = TargetWindow.NewWindow

                Dim showViewSource As ShowViewSource = New ShowViewSource(Frame, Nothing)
                Me.Application.ShowViewStrategy.ShowView( _
                        showViewParameters, _
                        showViewSource)

            End If


        End If

    End Sub

    ''' <summary>
    ''' Builds an insurance claim (tblRMISRequests) from the ticked rows. Unlike RV_Execute, this
    ''' action does not disable the other two actions.
    ''' </summary>
    Private Sub RequestAction_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RequestAction.Execute
        RefreshCustNo()
        Dim currentobj As RMISDBDetail = TryCast(Me.View.CurrentObject, RMISDBDetail)
        Dim Summaytion As Integer = 0

        Dim SelectedStaffCollection2 As New CollectionSource(Me.ObjectSpace, GetType(RMISDBDetail))
        For i As Integer = 0 To (SelectedStaffCollection2.Collection.Count - 1)
            SelectedStaffCollection2.Remove(SelectedStaffCollection2.Collection(0))
        Next
        Dim longitem As Integer = gridviewCore.RowCount - 1
        For i As Integer = 0 To longitem
            Dim item = gridViewCore.GetRowCellValue(i, gridViewCore.Columns("Check"))
            If CBool(item) Then

                Dim selectedRow As RMISDBDetail = TryCast(gridviewCore.GetRow(i), RMISDBDetail)
                Dim selectedBo As RMISDBDetail = Me.ObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", selectedRow.Oid))
                SelectedStaffCollection2.Add(selectedBo)
            End If
        Next
        '--> Check That All Selected Invoice Is  Create New Request 
        Dim WithReasonNumber As Integer = 0
        ' Any ticked row with non-empty Remarks blocks the claim; a filled Remarks field is taken
        ' to mean the row is already in an earlier claim.
        For Each item As RMISDBDetail In SelectedStaffCollection2.Collection
            If Not String.IsNullOrEmpty((item.Remarks)) Then
                WithReasonNumber = WithReasonNumber + 1
            End If
        Next
        Dim itemNo2 As Integer = SelectedStaffCollection2.Collection.Count

        ' Without a filter customer, CustType keeps its earlier shared value; the CustNo check
        ' below still stops the action in that case.
        If Not IsNothing(filterObject.Customer) Then CustType = filterObject.Customer.Customer_Type
        ' The checks run in order: no ticked rows, no customer, a customer that is not an
        ' insurance party, and then any row with Remarks. The first check that fails shows its
        ' warning and returns.
        If itemNo2 = 0 Then

            XtraMessageBox.Show(" يجب إختيار الفواتير التي ترغب بإضافتها إلى المطالبة", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        ElseIf (CustNo = 0) Then
            XtraMessageBox.Show("يجب تحديد إسم الذمة أولاً", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        ElseIf (CustType <> CustomerTypeEnum.جهة_تأمين) Then
            XtraMessageBox.Show("الذمة المختارة ليست جهة تأمين ولا يمكن إنشاء مطالبة لها", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        ElseIf (WithReasonNumber > 0) Then
            XtraMessageBox.Show("بعض الفواتير المختارة تم اضافتها الى مطالبة سابقاً", "تحذير", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        Else
            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
            Dim cust = filterObject.Customer
            Dim request = objSpace.CreateObject(Of tblRMISRequests)()

            ' The customer is fetched by Oid into objSpace so the claim refers to an object of its
            ' own session.
            request.Customer = TryCast(objSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid='" & filterObject.Customer.Oid.ToString & "'"))
            Dim RequestSum As Decimal = 0
            Dim RequestNotes As New HashSet(Of Tuple(Of String, String))

            For Each item As RMISDBDetail In SelectedStaffCollection2.Collection

                If (item.InvoiceStatus = InvoiceStatus.غير_مسدد Or item.InvoiceStatus = InvoiceStatus.مسدد_جزئي) Then

                    ' AndAlso adds the note key only for rows of the current customer. Each note's
                    ' rows are gathered once, and rows of other customers are skipped without the
                    ' exception RV_Execute raises.
                    If (item.customerNo = CustNo) AndAlso RequestNotes.Add(Tuple.Create(item.NoteNo.ToString(), item.DocumentName.ToString())) Then
                        Dim SelectedStaffCollection As New CollectionSource(objSpace, GetType(RMISDBDetail))
                        SelectedStaffCollection.BeginUpdateCriteria()
                        SelectedStaffCollection.Criteria.Add("criteria1", CriteriaOperator.Parse("NoteNo = ? and DocumentName = ? and TransactionType = 'D'", item.NoteNo.ToString(), item.DocumentName.ToString()))
                        SelectedStaffCollection.EndUpdateCriteria()
                        For Each Revenue As RMISDBDetail In SelectedStaffCollection.Collection
                            request.RMISDBDetails.Add(Revenue)
                            ' For example, a note whose lines have LocalTotalAmount 120 and 80
                            ' adds 200; ticking its second line adds nothing more.
                            RequestSum = RequestSum + Revenue.LocalTotalAmount

                        Next
                    End If
                End If
            Next
            request.TotalAmount = RequestSum
            Dim showViewParameters = New ShowViewParameters
            showViewParameters.CreatedView = Application.CreateDetailView(objSpace, "tblRMISRequests_DetailView", True, request)
            showViewParameters.TargetWindow = TargetWindow.NewWindow

            Dim showViewSource As ShowViewSource = New ShowViewSource(Frame, Nothing)
            Me.Application.ShowViewStrategy.ShowView( _
                            showViewParameters, _
                            showViewSource)
        End If


    End Sub

    ''' <summary>
    ''' Builds a credit-note header with a detail line whose Amount is the LocaAmount total of all
    ''' ticked rows. This action applies no status or customer check to the rows themselves.
    ''' </summary>
    Private Sub CreditNoteAction_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles CreditNoteAction.Execute
        RefreshCustNo()


        Dim cust As tblRMISCustomer
        Dim currentobj As RMISDBDetail = TryCast(Me.View.CurrentObject, RMISDBDetail)
        Dim Summaytion As Integer = 0

        Dim SelectedStaffCollection2 As New CollectionSource(Me.ObjectSpace, GetType(RMISDBDetail))
        For i As Integer = 0 To (SelectedStaffCollection2.Collection.Count - 1)
            SelectedStaffCollection2.Remove(SelectedStaffCollection2.Collection(0))
        Next
        Dim longitem As Integer = gridViewCore.RowCount - 1
        For i As Integer = 0 To longitem
            Dim item = gridViewCore.GetRowCellValue(i, gridViewCore.Columns("Check"))
            If CBool(item) Then

                Dim selectedRow As RMISDBDetail = TryCast(gridviewCore.GetRow(i), RMISDBDetail)
                Dim selectedBo As RMISDBDetail = Me.ObjectSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", selectedRow.Oid))
                SelectedStaffCollection2.Add(selectedBo)
            End If
        Next
        Dim itemNo2 As Integer = SelectedStaffCollection2.Collection.Count

        If itemNo2 = 0 Then
            XtraMessageBox.Show("يجب إختيار إيراد للتسديد أولاً", "تنبيه", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        ElseIf (CustNo = 0) Then
            XtraMessageBox.Show("يجب تحديد إسم المكلف أولاً", "تنبيه", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            Return
        Else
            Dim objSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
            Dim creditnote = objSpace.CreateObject(Of tblRMISCreditNoteD)()
            Dim ReceiptVoucher = objSpace.CreateObject(Of tblRMISCreditNoteH)()

            ReceiptVoucher.tblRMISCreditNoteDs.Add(creditnote)
            For Each selectedBo As RMISDBDetail In SelectedStaffCollection2.Collection
                Dim selectedBo3 As RMISDBDetail = objSpace.FindObject(Of RMISDBDetail)(CriteriaOperator.Parse("Oid = ?", selectedBo.Oid))
                'Calculate Value for Future Case
                selectedBo3.AmountToPaid = selectedBo3.TotalAmount - selectedBo3.PrevPayment


                ReceiptVoucher.RMISDBDetails.Add(selectedBo3)
                ' cust ends as the CustomerName of the last ticked row; GetObject below brings it
                ' into objSpace.
                cust = selectedBo.CustomerName
            Next
            ReceiptVoucher.tblRMISCustomer = objspace.GetObject(Of tblRMISCustomer)(cust)
            ReceiptVoucher.CustomerID = cust.SerialNo

            ' The status whose SerialNo is "0" is assigned from the new session, as the other
            ' actions do.
            ReceiptVoucher.tblConfRMISCreditNoteStatus = TryCast(objSpace, XPObjectSpace).Session.FindObject(Of tblConfRMISCreditNoteStatus)(New BinaryOperator("SerialNo", "0"))
            ' For example, ticked rows with LocaAmount 150.5 and 49.5 give 200, which becomes both
            ' DBSummation and the detail line's Amount.
            Dim SelectedStaffCollection As Double = 0
            For Each SummedItem As RMISDBDetail In ReceiptVoucher.RMISDBDetails
                SelectedStaffCollection = SelectedStaffCollection + SummedItem.LocaAmount
            Next
            ReceiptVoucher.DBSummation = SelectedStaffCollection
            Dim showViewParameters = New ShowViewParameters
            showViewParameters.CreatedView = Application.CreateDetailView(objSpace, "tblRMISCreditNoteH_DetailView", True, ReceiptVoucher)
            creditnote.Amount = SelectedStaffCollection
            ReceiptVoucher.tblRMISCreditNoteDs.Add(creditnote)
            showViewParameters.TargetWindow = TargetWindow.NewWindow
            Me.Application.ShowViewStrategy.ShowView( _
                    showViewParameters, _
                    New ShowViewSource(Frame, Nothing))

        End If
    End Sub

    ''' <summary>
    ''' Writes an HTML greeting into Text1. If a tblRMISCustomer shares its Oid with the current
    ''' security user, the greeting uses the customer's NativeName; otherwise it uses the user's
    ''' UserName.
    ''' </summary>
    Private Sub statitext(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As StaticText = CType(sender, StaticText)
        Dim currentUser = TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
        If Not IsNothing(TryCast(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid = '" & currentUser.Oid.ToString() & "'"))) Then
            t.Text = "<span style='font-size:20px; font-weight:bold;'> مرحباً بك " & TryCast(Me.ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("Oid = '" & currentUser.Oid.ToString() & "'")).NativeName.ToString() & "  في نظام الإيرادات</span>"
        Else
            t.Text = "<span style='font-size:20px; font-weight:bold;'> مرحباً بك " & TryCast(Me.ObjectSpace, XPObjectSpace).Session.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId).UserName.ToString() & "  في نظام الإيرادات</span>"
        End If
    End Sub

End Class
