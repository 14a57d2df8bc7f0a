' Drives the approval workflow of store documents from their detail views. Each Update action
' moves the shown document to the status whose SerialNo is one higher (two in one supplies-order
' case), after checks that stop with a localized message when data is missing. Each handler first
' commits and refreshes the object space, acts only when View.Id names its own document type, and
' most paths end with a second commit. For several voucher types, reaching a status flagged
' MakePositive also gives the document its permanent SerialNo, taken from the highest existing
' SerialNo or a floor read from tblCounter. Stop and Reject actions only set a flag on the
' document. CheckPermissionForActions hides every action and then shows only those the view, the
' user's roles and the document state allow; it runs on activation and again after handlers that
' change what the user may do next.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.SystemModule
Imports FundAccountingSys.Module
Imports DevExpress.Persistent.Base
Partial Public Class ctrStoreDocStatus
    Inherits ViewController(Of DetailView)


    ''' <summary>
    ''' InitializeComponent builds the action components and RegisterActions adds them to the
    ''' controller, which is what lets the Handles clauses below receive each action's Execute
    ''' event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Register controller actions in the Actions collection. 
        ' You can also do it in the Designer window, with the help of the Actions designer.
        ' Please refer to the following help-topic for details: http://www.devexpress.com/Help/?document=ExpressApp/CustomDocument112788.htm
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
    End Sub
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()
        ' Access and customize the target Frame (or PopupWindow) using the Frame/PopupWindow property.
        ' You can find Window Management-related documentation (http://documentation.devexpress.com/#Xaf/CustomDocument2800)
        ' in DevExpress eXpressApp Framework Help.
    End Sub
    ''' <summary>
    ''' Action visibility depends on the view and its current object, so it is recomputed each time
    ''' the controller is activated for a detail view.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.
        CheckPermissionForActions()
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target command.
    End Sub
    Protected Overrides Sub OnDeactivated()
        MyBase.OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
    End Sub


    ''' <summary>
    ''' Advances an inventory voucher one status step and, when the new status has MakePositive set,
    ''' gives a still-unnumbered voucher its permanent SerialNo. The opening commit and refresh
    ''' store the user's pending edits so the lookups below see them.
    ''' </summary>
    Private Sub UpdateInventoryVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateInventoryVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        ' The controller serves any detail view, so each handler acts only for its own view id and
        ' otherwise does nothing beyond the commit above.
        If View.Id = "Store.InventoryVoucherH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim HObject As InventoryVoucherH
            Dim proceedObject As InventoryVoucherH
            Dim StatusModelObject As InventoryVoucherStatus

            ' A JoinOperand with no condition aggregates over the whole class, so this matches the
            ' header carrying the highest SerialNo of all inventory vouchers.
            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("InventoryVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            ' The status with the highest SerialNo is treated as the last step of the workflow;
            ' documents already there are not advanced.
            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("InventoryVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            HObject = ObjectSpace.FindObject(GetType(InventoryVoucherH), HSerialNoCrit)
            StatusModelObject = ObjectSpace.FindObject(GetType(InventoryVoucherStatus), StatusCrit)

            proceedObject = View.CurrentObject

            ' Only vouchers whose SerialNo is zero or negative can move on; once a voucher holds a
            ' positive number the handler stops without a second commit.
            If proceedObject.SerialNo > 0 Then Exit Sub

            ' CurrentHSerialNo stays 0 when the highest existing number is not positive, which
            ' lets the tblCounter floor below decide the first number.
            If HObject.SerialNo > 0 Then
                CurrentHSerialNo = CType(HObject.SerialNo, Integer)
            End If

            If Not (StatusModelObject.SerialNo = proceedObject.InventoryVoucherStatus.SerialNo) Then

                ' Status steps are found by SerialNo + 1, so the status rows are expected to be
                ' numbered without gaps; a voucher at status 3 moves to status 4.
                proceedObject.InventoryVoucherStatus = ObjectSpace.FindObject(Of InventoryVoucherStatus)(New BinaryOperator("SerialNo", (proceedObject.InventoryVoucherStatus.SerialNo + 1)))

                If proceedObject.InventoryVoucherStatus.MakePositive Then
                    ' Store The Old SerialNo
                    HObject = ObjectSpace.FindObject(GetType(InventoryVoucherH), HSerialNoCrit)
                    ' PreviousSerialNo keeps the pre-numbering value, which the check above
                    ' guarantees is zero or negative.
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo

                    Dim tmpCounter As tblCounter
                    ' The tblCounter row with SerialNo 10 holds the InitialCounter floor used for
                    ' inventory voucher numbers.
                    tmpCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 10, BinaryOperatorType.Equal))
                    Dim counter As Long = tmpCounter.InitialCounter

                    ' The voucher gets the larger of the floor and the next free number: with
                    ' InitialCounter 1000, a highest existing SerialNo of 0 gives 1000, 1500 gives
                    ' 1501, and exactly 1000 gives 1001.
                    If CurrentHSerialNo < counter Then
                        proceedObject.SerialNo = counter
                    Else
                        proceedObject.SerialNo = CurrentHSerialNo + 1
                    End If

                End If
            End If


            ' This commit runs even when the voucher was already at the last status and nothing
            ' changed; SaveModel saves the view's model settings and Refresh reloads the object
            ' from the database.
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Advances a supplies order (an EquipmentsRequestH) through its approval statuses. Orders
    ''' whose lines come from more than one store room are not advanced; the user may instead have
    ''' them split by a stored procedure. Each approval step requires a decision on the lines it
    ''' covers, and afterwards the actions are recomputed because who may press them depends on the
    ''' new status.
    ''' </summary>
    Private Sub UpdateSuppliesOrder_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateSuppliesOrder.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.EquipmentsRequestH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim HObject As EquipmentsRequestH
            Dim proceedObject As EquipmentsRequestH
            Dim StatusModelObject As EquipmentsRequestStatus

            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("EquipmentsRequestH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("EquipmentsRequestStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            HObject = ObjectSpace.FindObject(GetType(EquipmentsRequestH), HSerialNoCrit)
            StatusModelObject = ObjectSpace.FindObject(GetType(EquipmentsRequestStatus), StatusCrit)

            proceedObject = View.CurrentObject
            ' prevRoom starts as the header's own Oid, a value no store room is expected to have,
            ' meaning no line has been seen yet; the first line replaces it with its store room
            ' Oid.
            Dim prevRoom As Guid = proceedObject.Oid
            Dim deptTransfared As Boolean = True
            ' deptTransfared stays True only if every line shares the first line's store room;
            ' rooms A, A, B turn it False at the third line, and an order with no lines keeps
            ' True.
            For Each dt As EquipmentsRequestD In proceedObject.EquipmentsRequestDs
                If prevRoom = proceedObject.Oid Then
                    prevRoom = dt.StoreRoom.Oid
                End If
                If Not dt.StoreRoom.Oid = prevRoom Then
                    deptTransfared = False
                    Exit For
                End If
            Next
            ' With mixed store rooms the status never advances: the handler exits whether or not
            ' the user agrees to split the order.
            If deptTransfared = False Then
                If XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ItemsBelongsToMulitStoreRooms"), "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The split runs in a new object space, whose XPO session is used directly to
                    ' call the DivideSuppliesOrder stored procedure with the order's Oid.
                    Dim godObjectSpace As IObjectSpace = Application.CreateObjectSpace
                    Dim session As Session = CType(godObjectSpace, XPObjectSpace).Session
                    ' The serial number is read before the procedure runs, so the order can be
                    ' found again by it afterwards.
                    Dim currentOId As Integer = CInt(proceedObject.SerialNo)

                    session.ExecuteSproc("DivideSuppliesOrder", New OperandValue(proceedObject.Oid))
                    ' The current frame is switched to a detail view of the reloaded order in the
                    ' new object space, so the user sees the result of the split rather than the
                    ' copy held before it.
                    Frame.SetView(Application.CreateDetailView(godObjectSpace, godObjectSpace.FindObject(Of EquipmentsRequestH)(CriteriaOperator.Parse("SerialNo = ?", currentOId))), True, Frame)

                    ObjectSpace.Refresh()

                End If
                Exit Sub
            End If


            ' At the ResponsibleApprove status every line must have a responsible decision other
            ' than Waiting. The loop also copies each line's store room to the header, which
            ' leaves the header with the single room the check above has guaranteed.
            If proceedObject.EquipmentsRequestStatus.ResponsibleApprove Then
                For Each tobj As EquipmentsRequestD In proceedObject.EquipmentsRequestDs
                    proceedObject.StoreRoom = tobj.StoreRoom
                    If tobj.ResponsibleDecision = EquipmentsRequestD.DecisionType.Waiting Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "MakeDecisionForAllItemsBeforeTransmit"))
                        Exit Sub
                    End If
                Next
            End If
            ' At the TopManagerApprove status only lines the responsible accepted need a
            ' top-manager decision; lines rejected at the earlier step are skipped.
            If proceedObject.EquipmentsRequestStatus.TopManagerApprove Then
                For Each df As EquipmentsRequestD In proceedObject.EquipmentsRequestDs
                    If df.TopManagerDecision = EquipmentsRequestD.DecisionType.Waiting And df.ResponsibleDecision = EquipmentsRequestD.DecisionType.Accepted Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "MakeDecisionForAllItemsBeforeTransmit"))
                        Exit Sub
                    End If
                Next
            End If


            If HObject.SerialNo > 0 Then
                CurrentHSerialNo = CType(HObject.SerialNo, Integer)
            End If

            ' From status 2 the order jumps two steps to status 4; from any other status it moves
            ' one step, for example 3 to 4.
            If Not (StatusModelObject.SerialNo = proceedObject.EquipmentsRequestStatus.SerialNo) Then
                Dim updateSerial As Integer = 1
                If proceedObject.EquipmentsRequestStatus.SerialNo = 2 Then
                    updateSerial = 2
                Else
                    updateSerial = 1
                End If

                proceedObject.EquipmentsRequestStatus = ObjectSpace.FindObject(Of EquipmentsRequestStatus)(New BinaryOperator("SerialNo", (proceedObject.EquipmentsRequestStatus.SerialNo + updateSerial)))
                ' The header's copy of MakePositive is what CheckPermissionForActions reads to
                ' decide whether Reject is still offered.
                proceedObject.MakePositive = proceedObject.EquipmentsRequestStatus.MakePositive
                ' When the new status is the store-responsible step, the current user, loaded by
                ' key as a security user, is recorded as StoreOfficer.
                If proceedObject.EquipmentsRequestStatus.StoreReponsibleApprove = True Then
                    proceedObject.StoreOfficer = ObjectSpace.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
                End If
            End If

            ' After saving, the actions are recomputed because who may press Update or Reject
            ' depends on the new status and flags.
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            CheckPermissionForActions()

        End If

    End Sub
    ''' <summary>
    ''' Advances a purchase voucher one status step, with checks that depend on the voucher type and
    ''' on whether the current status transmits to purchases. PreviousSerialNo records the SerialNo
    ''' before each step; the SerialNo itself is not changed here.
    ''' </summary>
    Private Sub UpdatePurchaseVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdatePurchaseVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.PurchaseVoucherH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim proceedObject As PurchaseVoucherH
            Dim StatusModelObject As PurchaseVoucherStatus

            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("PurchaseVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("PurchaseVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            StatusModelObject = ObjectSpace.FindObject(GetType(PurchaseVoucherStatus), StatusCrit)
            proceedObject = View.CurrentObject

            ' A voucher already at the highest-numbered status is left unchanged, though the
            ' commit below still runs.
            If Not (StatusModelObject.SerialNo = proceedObject.PurchaseVoucherStatus.SerialNo) Then
                ' Regular vouchers leaving a TransmitToPurchases status need an observer employee
                ' and a supplier on every line before they advance.
                If proceedObject.PurchaseVoucherType = PurchaseVoucherHeaderTypes.Regular And proceedObject.PurchaseVoucherStatus.TransmitToPurchases Then
                    If IsNothing(proceedObject.ObserverEmployee) Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ChooseObserverEmployeeBeforeUpdate"))
                        Exit Sub
                    End If
                    For Each vdt As PurchaseVoucherD In proceedObject.PurchaseVoucherDs
                        If IsNothing(vdt.Supplier) Then
                            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ChooseSupplierforalltheItemsbeforeupdate"))
                            Exit Sub
                        End If
                    Next

                    proceedObject.PreviousSerialNo = proceedObject.SerialNo
                    proceedObject.PurchaseVoucherStatus = ObjectSpace.FindObject(Of PurchaseVoucherStatus)(New BinaryOperator("SerialNo", proceedObject.PurchaseVoucherStatus.SerialNo + 1))

                ElseIf proceedObject.PurchaseVoucherStatus.TransmitToPurchases And (proceedObject.PurchaseVoucherType = PurchaseVoucherHeaderTypes.EquipmentsRequest Or proceedObject.PurchaseVoucherType = PurchaseVoucherHeaderTypes.ReturnItems) Then
                    If IsNothing(proceedObject.ObserverEmployee) Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ChooseObserverEmployeeBeforeUpdate"))
                        Exit Sub
                    End If

                    If Not proceedObject.CanTransmit Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "ChooseSupplierforalltheItemsbeforeupdate"))
                        Exit Sub
                    End If

                    proceedObject.PreviousSerialNo = proceedObject.SerialNo
                    proceedObject.PurchaseVoucherStatus = ObjectSpace.FindObject(Of PurchaseVoucherStatus)(New BinaryOperator("SerialNo", proceedObject.PurchaseVoucherStatus.SerialNo + 1))

                ElseIf Not proceedObject.PurchaseVoucherStatus.TransmitToPurchases Then
                    ' Before leaving a status that does not transmit to purchases, every line
                    ' needs a budget decision other than Waiting.
                    For Each ldf As PurchaseVoucherD In proceedObject.PurchaseVoucherDs
                        If ldf.BudgetDecistion = PurchaseVoucherD.BudgetDecistionTypes.Waiting Then
                            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "MakeDecisionForAllItemsBeforeTransmit"))
                            Exit Sub
                        End If
                    Next
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo
                    proceedObject.PurchaseVoucherStatus = ObjectSpace.FindObject(Of PurchaseVoucherStatus)(New BinaryOperator("SerialNo", proceedObject.PurchaseVoucherStatus.SerialNo + 1))
                    ' A voucher linked to a supplies order moves that order's status forward by
                    ' one as well, so both documents change together.
                    If Not IsNothing(proceedObject.SuppliesOrder) Then
                        proceedObject.SuppliesOrder.EquipmentsRequestStatus = ObjectSpace.FindObject(Of EquipmentsRequestStatus)(New BinaryOperator("SerialNo", proceedObject.SuppliesOrder.EquipmentsRequestStatus.SerialNo + 1))

                    End If
                End If
            End If
            ' This commit saves the voucher and any linked supplies order in one step, and the
            ' actions are then recomputed for the new status.
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            CheckPermissionForActions()

        End If

    End Sub
    ''' <summary>
    ''' Advances a procurement order one status step; unlike the vouchers it never renumbers the
    ''' order.
    ''' </summary>
    Private Sub UpdateProcurementOrder_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateProcurementOrder.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.ProcurementOrderH_DetailView" Then


            Dim StatusCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim proceedObject As ProcurementOrderH
            Dim StatusModelObject As ProcurementOrderStatus

            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("ProcurementOrderStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            StatusModelObject = ObjectSpace.FindObject(GetType(ProcurementOrderStatus), StatusCrit)

            proceedObject = View.CurrentObject

            ' Once at a MakePositive status the order is frozen: the handler exits before the
            ' second commit.
            If proceedObject.ProcurementOrderStatus.MakePositive Then Exit Sub


            If Not (StatusModelObject.SerialNo = proceedObject.ProcurementOrderStatus.SerialNo) Then

                proceedObject.ProcurementOrderStatus = ObjectSpace.FindObject(Of ProcurementOrderStatus)(New BinaryOperator("SerialNo", proceedObject.ProcurementOrderStatus.SerialNo + 1))

                ' Reaching a MakePositive status records the current SerialNo in PreviousSerialNo,
                ' with no new number assigned.
                If proceedObject.ProcurementOrderStatus.MakePositive Then
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo
                End If
            End If


            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Advances an unnumbered entry voucher one status step, provided its lines carry a positive
    ''' total quantity, and numbers it on reaching a MakePositive status.
    ''' </summary>
    Private Sub UpdateEntryVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateEntryVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.EntryVoucherH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim HObject As EntryVoucherH
            Dim proceedObject As EntryVoucherH
            Dim StatusModelObject As EntryVoucherStatus

            ' Unlike the other handlers, the end point is a status matching MakePositive = 1 and
            ' Stopped = 0 rather than the highest SerialNo; if several match, FindObject returns
            ' only one of them.
            StatusCrit = CriteriaOperator.Parse("MakePositive = 1 AND Stopped = 0")
            CurrentHSerialNo = 0

            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("EntryVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            HObject = ObjectSpace.FindObject(GetType(EntryVoucherH), HSerialNoCrit)
            StatusModelObject = ObjectSpace.FindObject(GetType(EntryVoucherStatus), StatusCrit)

            proceedObject = View.CurrentObject
            If proceedObject.SerialNo > 0 Then Exit Sub

            If HObject.SerialNo > 0 Then
                CurrentHSerialNo = CType(HObject.SerialNo, Integer)
            End If

            If Not (StatusModelObject.SerialNo = proceedObject.EntryVoucherStatus.SerialNo) Then
                ' Quantities are summed across all lines; lines of 2 and -2 total 0, which is
                ' refused the same way as a voucher with no lines.
                Dim total As Double = 0
                For Each dItem As EntryVoucherD In proceedObject.EntryVoucherDs
                    total = total + dItem.Quantity
                Next
                If total > 0 Then
                    proceedObject.EntryVoucherStatus = ObjectSpace.FindObject(Of EntryVoucherStatus)(New BinaryOperator("SerialNo", (proceedObject.EntryVoucherStatus.SerialNo + 1)))
                    If proceedObject.EntryVoucherStatus.MakePositive Then
                        proceedObject.PreviousSerialNo = proceedObject.SerialNo

                        If proceedObject.EntryVoucherStatus.MakePositive Then

                            HObject = ObjectSpace.FindObject(GetType(EntryVoucherH), HSerialNoCrit)
                            proceedObject.PreviousSerialNo = proceedObject.SerialNo
                            ' Fixing Vocuher No
                            Dim tmpCounter As tblCounter
                            ' The tblCounter row keyed 14 holds the number floor for entry
                            ' vouchers; the choice between floor and next number works as in the
                            ' inventory handler.
                            tmpCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 14, BinaryOperatorType.Equal))
                            Dim counter As Long = tmpCounter.InitialCounter

                            If CurrentHSerialNo < counter Then
                                proceedObject.SerialNo = counter
                            Else
                                proceedObject.SerialNo = CurrentHSerialNo + 1
                            End If

                        End If
                    End If

                Else
                    XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "CantConfirmEntryVoucherWithNoItems"))
                    Exit Sub
                End If

            End If


            ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Moves a purchase invoice to its next status only when that status has MakePositive set; any
    ''' other next step is not applied by this action, and nothing beyond the opening commit is
    ''' saved.
    ''' </summary>
    Private Sub UpdatePurchaseInvoice_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdatePurchaseInvoice.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.PurchaseInvoiceH_DetailView" Then


            Dim StatusCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer


            Dim proceedObject As PurchaseInvoiceH
            Dim StatusModelObject As PurchaseInvoiceStatus

            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("PurchaseInvoiceStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0
            StatusModelObject = ObjectSpace.FindObject(GetType(PurchaseInvoiceStatus), StatusCrit)
            proceedObject = View.CurrentObject

            If Not (StatusModelObject.SerialNo = proceedObject.PurchaseInvoiceStatus.SerialNo) Then

                Dim purchInvoiceStatus As PurchaseInvoiceStatus
                purchInvoiceStatus = ObjectSpace.FindObject(Of PurchaseInvoiceStatus)(New BinaryOperator("SerialNo", proceedObject.PurchaseInvoiceStatus.SerialNo + 1))
                If purchInvoiceStatus.MakePositive Then

                    ' A linked entry voucher must already be at a MakePositive status before the
                    ' invoice can follow it.
                    If Not IsNothing(proceedObject.EntryVoucherH) Then
                        If Not proceedObject.EntryVoucherH.EntryVoucherStatus.MakePositive Then
                            XtraMessageBox.Show("You should Transmit the Entry Voucher before Transmit this Voucher")
                            Exit Sub
                        End If
                    End If

                    ' The supplier invoice number must be filled and its date must fall in 1901 or
                    ' later; an unset DateTime has year 1 and so fails this check.
                    If proceedObject.SupplierInvoiceNo = Nothing Or proceedObject.SupplierInvoiceDate.Year < 1901 Then
                        XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "enterSupplierInvoiceNoAndDateBeforeTransmit"))
                        Exit Sub
                    End If
                    ' The status and PreviousSerialNo are set only after all checks pass, so a
                    ' refused invoice keeps its old status.
                    proceedObject.PurchaseInvoiceStatus = purchInvoiceStatus
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo


                    View.ObjectSpace.CommitChanges()
                    View.SaveModel()
                    ObjectSpace.Refresh()

                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Marks a purchase voucher as stopped without touching its status; the flag is what excludes
    ''' it from Stop and Reject in CheckPermissionForActions.
    ''' </summary>
    Private Sub StopVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles StopVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.PurchaseVoucherH_DetailView" Then
            Dim proceedObject As PurchaseVoucherH
            proceedObject = View.CurrentObject

            proceedObject.Stopped = True
            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Marks a supplies order or a purchase voucher as rejected; recomputing the actions afterwards
    ''' hides Reject, since it is offered only while Rejected is False.
    ''' </summary>
    Private Sub RejectVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles RejectVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()
        If View.Id = "Store.EquipmentsRequestH_DetailView" Then
            Dim proceedObject As EquipmentsRequestH
            proceedObject = View.CurrentObject

            proceedObject.Rejected = True
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            CheckPermissionForActions()

        ElseIf View.Id = "Store.PurchaseVoucherH_DetailView" Then
            Dim proceedObject As PurchaseVoucherH
            proceedObject = View.CurrentObject
            proceedObject.Rejected = True
            ObjectSpace.CommitChanges()
            ObjectSpace.Refresh()
            CheckPermissionForActions()
        End If
    End Sub
    ''' <summary>
    ''' Same numbering flow as the inventory voucher handler, for return items vouchers: only
    ''' unnumbered vouchers advance, and reaching a MakePositive status assigns a number from the
    ''' highest existing SerialNo or the floor in tblCounter row 16.
    ''' </summary>
    Private Sub UpdateReturnItemsVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateReturnItemsVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "Store.ReturnItemsVoucherH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim HObject As ReturnItemsVoucherH
            Dim proceedObject As ReturnItemsVoucherH
            Dim StatusModelObject As ReturnItemsVoucherStatus

            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("ReturnItemsVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("ReturnItemsVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            HObject = ObjectSpace.FindObject(GetType(ReturnItemsVoucherH), HSerialNoCrit)
            StatusModelObject = ObjectSpace.FindObject(GetType(ReturnItemsVoucherStatus), StatusCrit)

            proceedObject = View.CurrentObject

            If proceedObject.SerialNo > 0 Then Exit Sub

            If HObject.SerialNo > 0 Then
                CurrentHSerialNo = CType(HObject.SerialNo, Integer)
            End If

            If Not (StatusModelObject.SerialNo = proceedObject.ReturnItemsVoucherStatus.SerialNo) Then

                proceedObject.ReturnItemsVoucherStatus = ObjectSpace.FindObject(Of ReturnItemsVoucherStatus)(New BinaryOperator("SerialNo", (proceedObject.ReturnItemsVoucherStatus.SerialNo + 1)))

                If proceedObject.ReturnItemsVoucherStatus.MakePositive Then
                    ' Store The Old SerialNo
                    HObject = ObjectSpace.FindObject(GetType(ReturnItemsVoucherH), HSerialNoCrit)
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo

                    Dim tmpCounter As tblCounter
                    tmpCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 16, BinaryOperatorType.Equal))
                    Dim counter As Long = tmpCounter.InitialCounter

                    If CurrentHSerialNo < counter Then
                        proceedObject.SerialNo = counter
                    Else
                        proceedObject.SerialNo = CurrentHSerialNo + 1
                    End If

                End If
            End If


            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Same flow again for direct entry vouchers, with the number floor read from tblCounter row
    ''' 17.
    ''' </summary>
    Private Sub UpdateDirectEntryVoucher_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles UpdateDirectEntryVoucher.Execute
        ObjectSpace.CommitChanges()
        ObjectSpace.Refresh()

        If View.Id = "Store.DirectEntryVoucherH_DetailView" Then


            Dim StatusCrit, HSerialNoCrit As CriteriaOperator
            Dim CurrentHSerialNo As Integer

            Dim HObject As DirectEntryVoucherH
            Dim proceedObject As DirectEntryVoucherH
            Dim StatusModelObject As DirectEntryVoucherStatus

            HSerialNoCrit = New BinaryOperator("SerialNo", New JoinOperand("DirectEntryVoucherH", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            StatusCrit = New BinaryOperator("SerialNo", New JoinOperand("DirectEntryVoucherStatus", Nothing, Aggregate.Max, New OperandProperty("SerialNo")))
            CurrentHSerialNo = 0

            HObject = ObjectSpace.FindObject(GetType(DirectEntryVoucherH), HSerialNoCrit)
            StatusModelObject = ObjectSpace.FindObject(GetType(DirectEntryVoucherStatus), StatusCrit)

            proceedObject = View.CurrentObject

            If proceedObject.SerialNo > 0 Then Exit Sub

            If HObject.SerialNo > 0 Then
                CurrentHSerialNo = CType(HObject.SerialNo, Integer)
            End If

            If Not (StatusModelObject.SerialNo = proceedObject.DirectEntryVoucherStatus.SerialNo) Then

                proceedObject.DirectEntryVoucherStatus = ObjectSpace.FindObject(Of DirectEntryVoucherStatus)(New BinaryOperator("SerialNo", (proceedObject.DirectEntryVoucherStatus.SerialNo + 1)))

                If proceedObject.DirectEntryVoucherStatus.MakePositive Then
                    ' Store The Old SerialNo
                    HObject = ObjectSpace.FindObject(GetType(DirectEntryVoucherH), HSerialNoCrit)
                    proceedObject.PreviousSerialNo = proceedObject.SerialNo
                    Dim tmpCounter As tblCounter
                    tmpCounter = ObjectSpace.FindObject(GetType(tblCounter), New BinaryOperator("SerialNo", 17, BinaryOperatorType.Equal))
                    Dim counter As Long = tmpCounter.InitialCounter
                    If CurrentHSerialNo < counter Then
                        proceedObject.SerialNo = counter
                    Else
                        proceedObject.SerialNo = CurrentHSerialNo + 1
                    End If
                End If
            End If


            View.ObjectSpace.CommitChanges()
            View.SaveModel()
            ObjectSpace.Refresh()


        End If

    End Sub


    ''' <summary>
    ''' Decides which actions the current view shows. Every action is first deactivated under the
    ''' "Status" key, and because an action is active only when all entries of its Active list are
    ''' True, only the branches below that set that key back to True make one visible.
    ''' </summary>
    Private Sub CheckPermissionForActions()
        UpdateInventoryVoucher.Active.SetItemValue("Status", False)
        UpdateSuppliesOrder.Active.SetItemValue("Status", False)
        UpdatePurchaseVoucher.Active.SetItemValue("Status", False)
        UpdateProcurementOrder.Active.SetItemValue("Status", False)
        UpdateEntryVoucher.Active.SetItemValue("Status", False)
        UpdatePurchaseInvoice.Active.SetItemValue("Status", False)
        StopVoucher.Active.SetItemValue("Status", False)
        RejectVoucher.Active.SetItemValue("Status", False)
        UpdateReturnItemsVoucher.Active.SetItemValue("Status", False)
        UpdateDirectEntryVoucher.Active.SetItemValue("Status", False)
        Dim IsGrantedSinglePermission As Boolean = False
        Dim IsSuperUser As Boolean = False
        'Check for Admin
        For Each role As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
            ' A user holding any administrative role counts as a super user and passes every
            ' UpdateStatus check below; the role is cast to the framework's role base type to read
            ' IsAdministrative.
            If CType(role, DevExpress.ExpressApp.Security.Strategy.SecuritySystemRoleBase).IsAdministrative Then
                IsSuperUser = True
                Exit For
            End If
        Next
        If View.Id = "Store.InventoryVoucherH_DetailView" Then
            IsGrantedSinglePermission = True

            ' UpdateStatus is a custom operation checked against the view's object type; without
            ' it, and without admin rights, the action stays inactive and is also disabled.
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then

                UpdateInventoryVoucher.Active.SetItemValue("Status", True)
                UpdateInventoryVoucher.Enabled.SetItemValue("Status", True)
            Else
                UpdateInventoryVoucher.Enabled.SetItemValue("Status", False)
            End If
        ElseIf View.Id = "Store.EquipmentsRequestH_DetailView" Then
            IsGrantedSinglePermission = True
            Dim updateOrder As Boolean = True
            Dim request As EquipmentsRequestH = TryCast(View.CurrentObject, EquipmentsRequestH)
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then

                ' VB gives And higher precedence than Or, so this reads (user is the order's
                ' CRUser And status is EquipmintsRequest) Or super user. The ElseIf branches are
                ' tried in order and only the first match applies.
                If CType(SecuritySystem.CurrentUserId, Guid) = request.CRUser.Oid And request.EquipmentsRequestStatus.EquipmintsRequest Or IsSuperUser Then

                    UpdateSuppliesOrder.Active.SetItemValue("Status", True)
                    UpdateSuppliesOrder.Enabled.SetItemValue("Status", True)
                ElseIf request.Responsible IsNot Nothing AndAlso CType(SecuritySystem.CurrentUserId, Guid) = request.Responsible.Oid And request.EquipmentsRequestStatus.ResponsibleApprove Then
                    ' The responsible user gets the action at the ResponsibleApprove status;
                    ' AndAlso keeps Responsible.Oid from being read when no responsible is set.
                    UpdateSuppliesOrder.Active.SetItemValue("Status", True)
                    UpdateSuppliesOrder.Enabled.SetItemValue("Status", True)
                ElseIf request.EquipmentsRequestStatus.TopManagerApprove Then
                    ' At the TopManagerApprove status any role with IsTopManager grants the
                    ' action.
                    For Each RoleRules As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                        If RoleRules.IsTopManager Then
                            UpdateSuppliesOrder.Active.SetItemValue("Status", True)
                            UpdateSuppliesOrder.Enabled.SetItemValue("Status", True)
                            Exit For
                        End If
                    Next
                ElseIf request.EquipmentsRequestStatus.StoreReponsibleApprove Then
                    ' At the StoreReponsibleApprove status any role with IsStoreManager grants it.
                    For Each RoleRules As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                        If RoleRules.IsStoreManager Then
                            UpdateSuppliesOrder.Active.SetItemValue("Status", True)
                            UpdateSuppliesOrder.Enabled.SetItemValue("Status", True)
                            Exit For
                        End If
                    Next
                Else
                    UpdateSuppliesOrder.Enabled.SetItemValue("Status", False)
                End If

            Else
                UpdateSuppliesOrder.Enabled.SetItemValue("Status", False)
            End If
            ' Reject is offered on a saved order that is not final or rejected, to a role that may
            ' reject supplies orders.
            If request.FirstSaveFlag <> 0 And request.MakePositive = False And request.Rejected = False Then
                For Each roleRule As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                    If roleRule.CanRejectSuppliesOrder Then
                        RejectVoucher.Active.SetItemValue("Status", True)
                        RejectVoucher.Enabled.SetItemValue("Status", True)
                        Exit For
                    End If
                Next
            End If

        ElseIf View.Id = "Store.PurchaseVoucherH_DetailView" Then
            IsGrantedSinglePermission = True
            Dim proceedObject As PurchaseVoucherH
            proceedObject = View.CurrentObject
            ' Read as (granted And (UserType is not Supplier Or status does not transmit to
            ' purchases)) Or super user: a Supplier-type voucher at a TransmitToPurchases status
            ' can be advanced only by an administrator.
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) And (proceedObject.UserType <> PurchaseVoucherUserType.Supplier Or proceedObject.PurchaseVoucherStatus.TransmitToPurchases = False) Or IsSuperUser Then

                UpdatePurchaseVoucher.Active.SetItemValue("Status", True)
                UpdatePurchaseVoucher.Enabled.SetItemValue("Status", True)
            Else
                UpdatePurchaseVoucher.Enabled.SetItemValue("Status", False)
            End If
            StopVoucher.Enabled.SetItemValue("Status", False)
            ' Stop and Reject are offered only for a saved voucher that is not final, rejected or
            ' stopped, and only to roles carrying the matching flag; administrators get no
            ' override here.
            If proceedObject.FirstSaveFlag <> 0 And proceedObject.MakePositive = False And proceedObject.Rejected = False And proceedObject.Stopped = False Then

                For Each roleRule As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                    If roleRule.CanStopPurchaseVoucher Then
                        StopVoucher.Active.SetItemValue("Status", True)
                        StopVoucher.Enabled.SetItemValue("Status", True)
                        Exit For
                    End If
                Next
                RejectVoucher.Enabled.SetItemValue("Status", False)
                ' Reject follows the same Supplier and TransmitToPurchases restriction as Update.
                If proceedObject.UserType <> PurchaseVoucherUserType.Supplier Or proceedObject.PurchaseVoucherStatus.TransmitToPurchases = False Then
                    For Each roleRule As ExtendedSecurityRole In SecuritySystem.CurrentUser.Roles
                        If roleRule.CanRejectPurchaseVoucher Then
                            RejectVoucher.Active.SetItemValue("Status", True)
                            RejectVoucher.Enabled.SetItemValue("Status", True)
                            Exit For
                        End If
                    Next
                End If
            End If

        ElseIf View.Id = "Store.ProcurementOrderH_DetailView" Then
            ' The remaining document types need only the UpdateStatus permission or an
            ' administrative role.
            IsGrantedSinglePermission = True
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then

                UpdateProcurementOrder.Active.SetItemValue("Status", True)
                UpdateProcurementOrder.Enabled.SetItemValue("Status", True)
            Else
                UpdateProcurementOrder.Enabled.SetItemValue("Status", False)
            End If

        ElseIf View.Id = "Store.EntryVoucherH_DetailView" Then
            IsGrantedSinglePermission = True
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then


                UpdateEntryVoucher.Active.SetItemValue("Status", True)
                UpdateEntryVoucher.Enabled.SetItemValue("Status", True)
            Else
                UpdateEntryVoucher.Enabled.SetItemValue("Status", False)
            End If

        ElseIf View.Id = "Store.PurchaseInvoiceH_DetailView" Then
            IsGrantedSinglePermission = True
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then

                UpdatePurchaseInvoice.Active.SetItemValue("Status", True)
                UpdatePurchaseInvoice.Enabled.SetItemValue("Status", True)
            Else
                UpdatePurchaseInvoice.Enabled.SetItemValue("Status", False)
            End If
        ElseIf View.Id = "Store.ReturnItemsVoucherH_DetailView" Then
            IsGrantedSinglePermission = True
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then
                UpdateReturnItemsVoucher.Active.SetItemValue("Status", True)
                UpdateReturnItemsVoucher.Enabled.SetItemValue("Status", True)
            Else
                UpdateReturnItemsVoucher.Enabled.SetItemValue("Status", False)
            End If
        ElseIf View.Id = "Store.DirectEntryVoucherH_DetailView" Then
            IsGrantedSinglePermission = True
            If (SecuritySystem.IsGranted(New ClientPermissionRequest(View.ObjectTypeInfo.Type, Nothing, Nothing, "UpdateStatus"))) Or IsSuperUser Then
                UpdateDirectEntryVoucher.Active.SetItemValue("Status", True)
                UpdateDirectEntryVoucher.Enabled.SetItemValue("Status", True)
            Else
                UpdateDirectEntryVoucher.Enabled.SetItemValue("Status", False)
            End If
        End If

    End Sub


End Class
