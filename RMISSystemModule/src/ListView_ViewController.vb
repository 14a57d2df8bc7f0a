' Adds F9 lookup dialogs to grid-based list views, so a user can pick a revenue, sub-revenue,
' sub-sub-revenue or cancellation note and have it written into the focused grid row. When the
' view's controls are created, the controller finds the grid and hooks its key processing. F9
' opens a modal lookup list whose contents depend on the view id and the focused column. The
' choice comes back through either the dialog's OK action or the list's item processing, and both
' write cells of the originating row. Shared fields carry the last chosen revenue and sub-revenue
' between dialogs, so each later lookup is filtered by the choice made before it.
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Linq
Imports System.Collections.Generic
Imports System.Windows.Forms

Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Win

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Templates
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.Utils

Partial Public Class ListView_ViewController
    Inherits ViewController(Of DevExpress.ExpressApp.ListView)
    Public Shared ListId As DevExpress.ExpressApp.ListView
    Private Shared viewCap As String
    ''' <summary>
    ''' Grid view taken from the grid control when the view's controls are created;
    ''' LookupDialogOK_Execute writes into this one, while ProcessSelectedItem writes into the grid
    ''' view carried in the popup's Tag.
    ''' </summary>
    Dim gridViewCore As GridView = Nothing
    ''' <summary>
    ''' Shared across all instances of this controller, and reset to the grid's focused view on
    ''' every key press, so it always reflects the grid that last received a key; it is handed to
    ''' each popup as its Tag.
    ''' </summary>
    Private Shared gv As GridView


    ''' <summary>
    ''' Set on each F9 press from the current object as a tblRMISRevenue, or Nothing when the
    ''' current object is of another type.
    ''' </summary>
    Private Shared SharedRevenues As tblRMISRevenue
    ''' <summary>
    ''' Set on dialog OK from the current object; the revenue and sub-revenue branches assign
    ''' directly into it, so it must be a tblRMISRevenueInvoiceD at that time.
    ''' </summary>
    Private Shared RevenueObj As tblRMISRevenueInvoiceD

    ''' <summary>
    ''' Assigned only in views whose object type is RMISCancellationNoteH, from the current object
    ''' cast with TryCast, so it stays Nothing when that cast fails.
    ''' </summary>
    Private SharedView As RMISCancellationNoteD

    ''' <summary>
    ''' Last revenue chosen in either lookup path, held as an object of this controller's session;
    ''' the sub-revenue lookup is filtered by its Oid, and is emptied while this is Nothing.
    ''' </summary>
    Private Shared Revenue As tblRMISRevenue
    ''' <summary>
    ''' Last sub-revenue chosen, used the same way to filter the sub-sub-revenue lookup, so picks
    ''' are expected in the order revenue, then sub-revenue, then sub-sub-revenue.
    ''' </summary>
    Private Shared SubRevenue As RMISRevenueSub

    ''' <summary>
    ''' Hooks control creation for every list view this controller attaches to, because the grid
    ''' control only exists after that event; template changes are hooked for one view id only.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated
        If View.Id.Equals("RMISCustomerBalanceDistributionH_RMISDBDetails_ListView") Then
            AddHandler Frame.TemplateChanged, AddressOf Frame_TemplateChanged
        End If


    End Sub

    ''' <summary>
    ''' Detaches both handlers. Removing the template handler in views where it was never added does
    ''' nothing in Visual Basic, so no view-id check is needed here.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        RemoveHandler Frame.TemplateChanged, AddressOf Frame_TemplateChanged
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Runs once the list editor has built its control, which is the first point at which the grid
    ''' can be reached to attach the key handler.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' CType throws if the editor's control is not a GridControl; the empty Catch then
            ' swallows the exception, and the view simply gets no F9 handling.
            Dim gc As GridControl = CType(View.Editor.Control, GridControl)


            gridViewCore = CType(gc.FocusedView, GridView)
            ' Every key the grid processes passes through gridControl_ProcessGridKey, which reacts
            ' only to F9.
            AddHandler gc.ProcessGridKey, AddressOf gridControl_ProcessGridKey

            If View.ObjectTypeInfo.Type = GetType(RMISCancellationNoteH) Then
                SharedView = TryCast(View.CurrentObject, RMISCancellationNoteD)
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub gridControl_ProcessGridKey(ByVal sender As Object, ByVal e As KeyEventArgs)

        Dim grid As GridControl = DirectCast(sender, GridControl)


        gv = CType(grid.FocusedView, GridView)

        If e.KeyCode = Keys.F9 Then
            ' Marking the key handled stops the grid from applying its own F9 behavior before the
            ' lookup opens.
            e.Handled = True
            CustomKeyHandler(sender)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Picks which lookup to open from the view id and the focused column's field name; columns not
    ''' listed here ignore F9.
    ''' </summary>
    Private Sub CustomKeyHandler(sender As Object)

        Dim senderControl As Control = TryCast(sender, Control)
        SharedRevenues = TryCast(View.CurrentObject, tblRMISRevenue)



        Dim gridc As GridControl = CType(sender, GridControl)
        gv = CType(gridc.FocusedView, GridView)

        ' F9 on the auto-filter row is ignored, so a lookup is never opened to fill a filter cell.
        If gv.FocusedRowHandle <> DevExpress.XtraGrid.GridControl.AutoFilterRowHandle Then
            Select Case View.Id
                Case "RevenueAssociation_ListView"
                    If gv.FocusedColumn.FieldName.ToString().Equals("RevenueStr") Then
                        ' Each lookup gets its own object space, which is disposed when the popup
                        ' closes; objects picked in it are therefore looked up again in this
                        ' controller's session before being stored.
                        Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()

                        Dim cs As CollectionSource = Application.CreateCollectionSource(objectSpace, GetType(tblRMISRevenue), "tblRMISRevenue_LookupListView")


                        Dim lvParams As ShowViewParameters = New ShowViewParameters()
                        ' Creates the list view as root and then marks it non-root below, just
                        ' before it is shown.
                        lvParams.CreatedView = Application.CreateListView("tblRMISRevenue_LookupListView", cs, True)
                        AddHandler lvParams.CreatedView.Closed, Sub(s, a) objectSpace.Dispose()
                        ' Opens the lookup as a modal popup window, so the user must close it
                        ' before returning to the grid.
                        lvParams.TargetWindow = TargetWindow.NewModalWindow
                        lvParams.Context = TemplateContext.PopupWindow

                        ' Only this DialogController is added to the controller list, so
                        ' Controllers(0) below is that controller and it supplies the DialogOK
                        ' action.
                        lvParams.Controllers.Add(Application.CreateController(Of DialogController)())
                        lvParams.CreateAllControllers = True
                        ' The Tag carries the originating grid view to ProcessSelectedItem, whose
                        ' sender is the popup list view rather than the grid.
                        lvParams.CreatedView.Tag = gv
                        lvParams.CreatedView.IsRoot = False

                        Dim OkAction As SimpleAction = CType(lvParams.Controllers(0).Actions("DialogOK"), SimpleAction)

                        ' Confirming with OK goes to LookupDialogOK_Execute, and picking an item in
                        ' the list goes to ProcessSelectedItem. Both write into the focused row of
                        ' the originating grid.
                        AddHandler lvParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                        AddHandler DirectCast(lvParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem
                        ' The current frame is the source of the popup, with no action behind it.
                        Dim ss As ShowViewSource = New ShowViewSource(Frame, CType(Nothing, ActionBase))

                        Application.ShowViewStrategy.ShowView(lvParams, ss)

                    ElseIf gv.FocusedColumn.FieldName.ToString().Equals("SubRevenueStr") Then
                        Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()

                        Dim cs As CollectionSource = Application.CreateCollectionSource(objectSpace, GetType(RMISRevenueSub), "RMISRevenueSub_LookupListView")


                        ' With a revenue already chosen, only sub-revenues whose tblRMISRevenue
                        ' matches its Oid are listed; for example, if the chosen revenue's Oid is
                        ' 12, only sub-revenues linked to revenue 12 appear.
                        If Not IsNothing(Revenue) Then
                            cs.BeginUpdateCriteria()
                            cs.Criteria.Add("Criteria1", CriteriaOperator.Parse("tblRMISRevenue=?", Revenue.Oid.ToString))
                            cs.EndUpdateCriteria()
                        Else
                            ' The upper bound is evaluated once, and each pass removes the current
                            ' first item; with three items, passes i = 0, 1 and 2 remove all
                            ' three, leaving the popup empty until a revenue is picked.
                            For i As Integer = 0 To cs.Collection.Count - 1
                                cs.Remove(cs.Collection(0))
                            Next

                        End If


                        Dim lvParams As ShowViewParameters = New ShowViewParameters()
                        lvParams.CreatedView = Application.CreateListView("RMISRevenueSub_LookupListView", cs, True)
                        AddHandler lvParams.CreatedView.Closed, Sub(s, a) objectSpace.Dispose()
                        lvParams.TargetWindow = TargetWindow.NewModalWindow
                        lvParams.Context = TemplateContext.PopupWindow

                        lvParams.Controllers.Add(Application.CreateController(Of DialogController)())
                        lvParams.CreateAllControllers = True
                        lvParams.CreatedView.Tag = gv
                        lvParams.CreatedView.IsRoot = False

                        Dim OkAction As SimpleAction = CType(lvParams.Controllers(0).Actions("DialogOK"), SimpleAction)

                        AddHandler lvParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                        AddHandler DirectCast(lvParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem
                        Dim ss As ShowViewSource = New ShowViewSource(Frame, CType(Nothing, ActionBase))
                        Application.ShowViewStrategy.ShowView(lvParams, ss)

                    ElseIf gv.FocusedColumn.FieldName.ToString().Equals("SubSubRevenueStr") Then
                        Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()

                        Dim cs As CollectionSource = Application.CreateCollectionSource(objectSpace, GetType(RMISRevenueSubSub), "RMISRevenueSubSub_LookupListView")


                        ' Same filtering as the sub-revenue lookup, one level down, keyed on the
                        ' last chosen sub-revenue's Oid.
                        If Not IsNothing(SubRevenue) Then
                            cs.BeginUpdateCriteria()
                            cs.Criteria.Add("Criteria1", CriteriaOperator.Parse("RMISRevenueSub=?", SubRevenue.Oid.ToString))
                            cs.EndUpdateCriteria()
                        Else
                            ' Empties the list in the same way as the sub-revenue branch when no
                            ' sub-revenue has been chosen yet.
                            For i As Integer = 0 To cs.Collection.Count - 1
                                cs.Remove(cs.Collection(0))
                            Next

                        End If


                        Dim lvParams As ShowViewParameters = New ShowViewParameters()
                        lvParams.CreatedView = Application.CreateListView("RMISRevenueSubSub_LookupListView", cs, True)
                        AddHandler lvParams.CreatedView.Closed, Sub(s, a) objectSpace.Dispose()
                        lvParams.TargetWindow = TargetWindow.NewModalWindow
                        lvParams.Context = TemplateContext.PopupWindow

                        lvParams.Controllers.Add(Application.CreateController(Of DialogController)())
                        lvParams.CreateAllControllers = True
                        lvParams.CreatedView.Tag = gv
                        lvParams.CreatedView.IsRoot = False

                        Dim OkAction As SimpleAction = CType(lvParams.Controllers(0).Actions("DialogOK"), SimpleAction)

                        AddHandler lvParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                        AddHandler DirectCast(lvParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem
                        Dim ss As ShowViewSource = New ShowViewSource(Frame, CType(Nothing, ActionBase))
                        Application.ShowViewStrategy.ShowView(lvParams, ss)
                    End If

                Case "RMISCancellationNoteH_RMISCancellationNoteDs_ListView"
                    If gv.FocusedColumn.FieldName.ToString().Equals("NoteNo") Then

                        ' The note lookup needs a customer already held by
                        ' CreateReceiptVoucherController; without one, only a message box appears
                        ' and no popup opens.
                        If Not (IsNothing(CreateReceiptVoucherController.Customer.Customer)) Then
                            Dim objectSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
                            Dim cs As CollectionSource = Application.CreateCollectionSource(objectSpace, GetType(RMISDBDetail), "RMISDBCancellationNote_listView")
                            cs.BeginUpdateCriteria()
                            ' Lists only detail records whose customerNo equals the chosen
                            ' customer's serial number converted to text.
                            cs.Criteria.Add("Citeria", CriteriaOperator.Parse("customerNo= ?", CreateReceiptVoucherController.Customer.Customer.SerialNo.ToString))
                            cs.EndUpdateCriteria()
                            Dim lvParams As ShowViewParameters = New ShowViewParameters()
                            lvParams.CreatedView = Application.CreateListView("RMISDBCancellationNote_listView", cs, True)
                            AddHandler lvParams.CreatedView.Closed, Sub(s, a) objectSpace.Dispose()
                            lvParams.TargetWindow = TargetWindow.NewModalWindow
                            lvParams.Context = TemplateContext.PopupWindow

                            lvParams.Controllers.Add(Application.CreateController(Of DialogController)())
                            lvParams.CreateAllControllers = True
                            lvParams.CreatedView.Tag = gv
                            lvParams.CreatedView.IsRoot = False
                            Dim OkAction As SimpleAction = CType(lvParams.Controllers(0).Actions("DialogOK"), SimpleAction)

                            AddHandler lvParams.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf LookupDialogOK_Execute

                            AddHandler DirectCast(lvParams.CreatedView, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf ProcessSelectedItem


                            Dim ss As ShowViewSource = New ShowViewSource(Frame, CType(Nothing, ActionBase))
                            Application.ShowViewStrategy.ShowView(lvParams, ss)
                        Else
                            XtraMessageBox.Show("يجب إختيار الذمة")
                        End If
                    End If

            End Select

        End If


    End Sub


    ''' <summary>
    ''' Handles OK in any of the four lookups and branches on the focused column of gridViewCore,
    ''' not on the popup's type, so the column focused when F9 was pressed decides what is written.
    ''' </summary>
    Private Sub LookupDialogOK_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs)

        ' Only when focus is on the new-item row and that row has no object yet, a row is added.
        ' RevenueObj is then taken from the current object, so the revenue and sub-revenue
        ' branches below write into the focused row.
        If gridViewCore.IsNewItemRow(gridViewCore.FocusedRowHandle) And gridViewCore.GetRow(gridViewCore.FocusedRowHandle) Is Nothing Then
            gridViewCore.AddNewRow()
        End If
        RevenueObj = TryCast(View.CurrentObject, tblRMISRevenueInvoiceD)

        If gridViewCore.FocusedColumn.FieldName.ToString().Equals("RevenueStr") Then
            Dim CurrentObjects As tblRMISRevenue = TryCast(e.CurrentObject, tblRMISRevenue)
            If Not IsNothing(CurrentObjects) Then
                gridViewCore.SetFocusedRowCellValue("RevenueStr", CurrentObjects.NativeName)
                ' Finds the revenue again in this view's session by serial number, because the
                ' picked object belongs to the popup's object space, which is disposed on close;
                ' it is kept for filtering the next sub-revenue lookup.
                Revenue = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
                RevenueObj.RevenueName = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
            End If

        ElseIf gridViewCore.FocusedColumn.FieldName.ToString().Equals("SubRevenueStr") Then

            Dim CurrentObjects As RMISRevenueSub = TryCast(e.CurrentObject, RMISRevenueSub)
            If Not IsNothing(CurrentObjects) Then
                gridViewCore.SetFocusedRowCellValue("SubRevenueStr", CurrentObjects.NativeName)
                ' The sub-revenue is stored both on the row object and in the shared field used to
                ' filter the sub-sub-revenue lookup.
                RevenueObj.SubRevenue = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSub)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
                SubRevenue = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSub)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
            End If
        ElseIf gridViewCore.FocusedColumn.FieldName.ToString().Equals("SubSubRevenueStr") Then

            Dim CurrentObjects As RMISRevenueSubSub = TryCast(e.CurrentObject, RMISRevenueSubSub)
            If Not IsNothing(CurrentObjects) Then
                gridViewCore.SetFocusedRowCellValue("SubSubRevenueStr", CurrentObjects.NativeName)
                ' Writes both the display text and the reference column, the reference resolved in
                ' this view's session by serial number.
                gridViewCore.SetFocusedRowCellValue("SubSubRevenue", TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSubSub)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString)))
            End If

        ElseIf gridViewCore.FocusedColumn.FieldName.ToString().Equals("NoteNo") Then

            Dim CurrentObjects As RMISDBDetail = TryCast(e.CurrentObject, RMISDBDetail)
            If Not IsNothing(CurrentObjects) Then
                ' Copies the note's fields into the focused row, resolving the customer and
                ' revenue references in this view's session by serial number.
                gridViewCore.SetFocusedRowCellValue("NoteNo", CurrentObjects.NoteNo)
                gridViewCore.SetFocusedRowCellValue("NoteDate", CurrentObjects.NoteDate)
                gridViewCore.SetFocusedRowCellValue("DocumentName", CurrentObjects.DocumentName2)
                gridViewCore.SetFocusedRowCellValue("CustomerName", TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISCustomer)(CriteriaOperator.Parse("SerialNo =?", " " + CurrentObjects.CustomerName.SerialNo.ToString)))
                gridViewCore.SetFocusedRowCellValue("RevenueName", TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo =?", " " + CurrentObjects.RevenueName.SerialNo.ToString)))
                gridViewCore.SetFocusedRowCellValue("PrevPayment", CurrentObjects.PrevPayment)
                gridViewCore.SetFocusedRowCellValue("TotalAmount", CurrentObjects.TotalAmount)
                gridViewCore.SetFocusedRowCellValue("InvoiceStatus", CurrentObjects.InvoiceStatus)
                gridViewCore.SetFocusedRowCellValue("tblCurrency", CurrentObjects.tblCurrency)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles a pick made directly in the popup list; the sender is that list view, and its Tag
    ''' holds the grid view that was focused when F9 was pressed.
    ''' </summary>
    Private Sub ProcessSelectedItem(ByVal sender As Object, ByVal e As EventArgs)

        ' gv1 is typed Object, so the member calls on it below are resolved at run time and fail
        ' only if the Tag is not a grid view.
        Dim gv1 = sender.Tag
        If gv1.FocusedColumn.FieldName.Equals("RevenueStr") Then
            Dim CurrentObjects As tblRMISRevenue = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, tblRMISRevenue)
            If Not IsNothing(CurrentObjects) Then
                gv1.SetFocusedRowCellValue("RevenueStr", CurrentObjects.NativeName)
                ' Unlike the OK path, this writes the revenue reference into the row's RevenueName
                ' column instead of assigning it through RevenueObj.
                gv1.SetFocusedRowCellValue("RevenueName", TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString)))
                Revenue = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of tblRMISRevenue)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
            End If
        ElseIf gv1.FocusedColumn.FieldName.Equals("SubRevenueStr") Then
            Dim CurrentObjects As RMISRevenueSub = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, RMISRevenueSub)
            If Not IsNothing(CurrentObjects) Then
                gv1.SetFocusedRowCellValue("SubRevenueStr", CurrentObjects.NativeName)
                SubRevenue = TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSub)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString))
                ' Stored in the shared field first and then written to the row, so the next
                ' sub-sub-revenue lookup is filtered by this pick.
                gv1.SetFocusedRowCellValue("SubRevenue", SubRevenue)
            End If
        ElseIf gv1.FocusedColumn.FieldName.Equals("SubSubRevenueStr") Then
            Dim CurrentObjects As RMISRevenueSubSub = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, RMISRevenueSubSub)
            If Not IsNothing(CurrentObjects) Then
                gv1.SetFocusedRowCellValue("SubSubRevenueStr", CurrentObjects.NativeName)
                gv1.SetFocusedRowCellValue("SubSubRevenue", TryCast(ObjectSpace, XPObjectSpace).Session.FindObject(Of RMISRevenueSubSub)(CriteriaOperator.Parse("SerialNo =?", CurrentObjects.SerialNo.ToString)))
            End If
        ElseIf gv1.FocusedColumn.FieldName.Equals("NoteNo") Then

            Dim CurrentObjects As RMISDBDetail = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, RMISDBDetail)
            If Not IsNothing(CurrentObjects) Then
                ' A new row is added in gridViewCore before the note's values are written, so each
                ' note picked this way lands in a fresh row.
                Me.gridViewCore.AddNewRow()
                gv1.SetFocusedRowCellValue("NoteNo", CurrentObjects.NoteNo)
                gv1.SetFocusedRowCellValue("NoteDate", CurrentObjects.NoteDate)
                gv1.SetFocusedRowCellValue("DocumentName", CurrentObjects.DocumentName2)

                ' GetObject brings the customer and revenue from the popup's object space into
                ' this controller's object space before they are written into the row.
                gv1.SetFocusedRowCellValue("CustomerName", ObjectSpace.GetObject(CurrentObjects.CustomerName))
                gv1.SetFocusedRowCellValue("RevenueName", ObjectSpace.GetObject(CurrentObjects.RevenueName))
                gv1.SetFocusedRowCellValue("PrevPayment", CurrentObjects.PrevPayment)
                gv1.SetFocusedRowCellValue("InvoiceStatus", CurrentObjects.InvoiceStatus)
                ' Written through gridViewCore rather than gv1, so this cell goes to the
                ' controller's own grid view even if the Tag refers to another one.
                gridViewCore.SetFocusedRowCellValue("tblCurrency", CurrentObjects.tblCurrency)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Returns the frame's template as a NestedFrameTemplate, or Nothing when the template is of
    ''' any other type.
    ''' </summary>
    Private ReadOnly Property NestedFrameTemplate() As NestedFrameTemplate
        Get
            Return TryCast(Frame.Template, NestedFrameTemplate)
        End Get
    End Property
    Private Sub Frame_TemplateChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

End Class
