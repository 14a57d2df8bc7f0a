' Serves the Store voucher header views with four actions. Each time the controller activates, it
' shows PriorityTrans only on the six voucher types' detail and list views, and only when the user
' may read StoreVouchersPriorityTrans. The popup then lists the priority records whose TargetOid
' equals the current voucher's Oid. GatherPurchaseOrdersAction saves the list, checks that the
' user's vouchers marked for gathering share one store room, and hands the user's Oid to a stored
' procedure. StopEntryVoucherAction zeroes an entry voucher's lines and gives it a stop status,
' and ChangeFontSize resizes the window font.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Security
Imports DevExpress.Data.Filtering


Public Class Multi_Tasking_Controller


#Region "XAF Component Designer Generated Code"
    ''' <summary>
    ''' RegisterActions is passed components after InitializeComponent has run, so it registers the
    ''' actions the designer built; keep this order.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows.Forms Forms Component Designer.
        InitializeComponent()
        'Required for Windows.Forms Class Composition Designer support
        Me.RegisterActions(components)
    End Sub


    Public Enum TextSizes
        small
        normal
        larg
    End Enum

#End Region

    ''' <summary>
    ''' This runs on every activation, so the PriorityTrans visibility is worked out again for each
    ''' view the controller attaches to.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        '' System Actions 
        Me.CheckPermissionForActions()
    End Sub
    ''' <summary>
    ''' XAF shows an action only while every item in its Active list is True. Writing False under
    ''' the "Status" key therefore hides PriorityTrans whatever other keys say, and writing True
    ''' lets the other keys decide.
    ''' </summary>
    Private Sub CheckPermissionForActions()

        ' Six types times detail and list gives twelve ids. Any other view keeps the action
        ' hidden, for example Store.PurchaseVoucherH_ListView_Waiting.
        If ((Me.View.Id = "Store.EquipmentsRequestH_DetailView") Or (Me.View.Id = "Store.EquipmentsRequestH_ListView") Or (Me.View.Id = "Store.ShippedVoucherH_DetailView") Or (Me.View.Id = "Store.ShippedVoucherH_ListView") Or (Me.View.Id = "Store.PurchaseVoucherH_DetailView") Or (Me.View.Id = "Store.PurchaseVoucherH_ListView") Or (Me.View.Id = "Store.ProcurementOrderH_DetailView") Or (Me.View.Id = "Store.ProcurementOrderH_ListView") Or (Me.View.Id = "Store.EntryVoucherH_DetailView") Or (Me.View.Id = "Store.EntryVoucherH_ListView") Or (Me.View.Id = "Store.PurchaseInvoiceH_DetailView") Or (Me.View.Id = "Store.PurchaseInvoiceH_ListView")) Then
            ' Passing Nothing for both the object and the member asks for type-level Read on
            ' StoreVouchersPriorityTrans.
            If SecuritySystem.IsGranted(New ClientPermissionRequest(GetType(StoreVouchersPriorityTrans), Nothing, Nothing, "Read")) Then
                Me.PriorityTrans.Active.SetItemValue("Status", True)
            Else
                Me.PriorityTrans.Active.SetItemValue("Status", False)
            End If
        Else
            Me.PriorityTrans.Active.SetItemValue("Status", False)
        End If

    End Sub

    ''' <summary>
    ''' Each branch builds the same popup: a root list of StoreVouchersPriorityTrans owning a fresh
    ''' object space, filtered by the current object's Oid. The branches differ only in the type the
    ''' current object is cast to.
    ''' </summary>
    Private Sub PriorityTransAction_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As CustomizePopupWindowParamsEventArgs) Handles PriorityTrans.CustomizePopupWindowParams

        ' These id pairs match the twelve ids that can activate the action, so every view showing
        ' PriorityTrans has a branch here.
        If ((Me.View.Id = "Store.EquipmentsRequestH_DetailView") Or (Me.View.Id = "Store.EquipmentsRequestH_ListView")) Then
            Dim currentObject As EquipmentsRequestH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            ' The action expects a current object, which in a list view is the focused row;
            ' reading Oid below needs it to be set.
            currentObject = CType(Me.View.CurrentObject, EquipmentsRequestH)

            ' Bracketing the change with Begin/EndUpdateCriteria reloads the collection once.
            ' "Oid" is only the criterion's key, and the filter itself is on TargetOid.
            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        ElseIf ((Me.View.Id = "Store.ShippedVoucherH_DetailView") Or (Me.View.Id = "Store.ShippedVoucherH_ListView")) Then
            Dim currentObject As ShippedVoucherH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            currentObject = CType(Me.View.CurrentObject, ShippedVoucherH)

            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        ElseIf ((Me.View.Id = "Store.PurchaseVoucherH_DetailView") Or (Me.View.Id = "Store.PurchaseVoucherH_ListView")) Then
            Dim currentObject As PurchaseVoucherH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            currentObject = CType(Me.View.CurrentObject, PurchaseVoucherH)

            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        ElseIf ((Me.View.Id = "Store.ProcurementOrderH_DetailView") Or (Me.View.Id = "Store.ProcurementOrderH_ListView")) Then
            Dim currentObject As ProcurementOrderH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            currentObject = CType(Me.View.CurrentObject, ProcurementOrderH)

            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        ElseIf ((Me.View.Id = "Store.EntryVoucherH_DetailView") Or (Me.View.Id = "Store.EntryVoucherH_ListView")) Then
            Dim currentObject As EntryVoucherH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            currentObject = CType(Me.View.CurrentObject, EntryVoucherH)

            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        ElseIf ((Me.View.Id = "Store.PurchaseInvoiceH_DetailView") Or (Me.View.Id = "Store.PurchaseInvoiceH_ListView")) Then
            Dim currentObject As PurchaseInvoiceH
            Dim os As IObjectSpace = Application.CreateObjectSpace
            Dim collection As CollectionSource = New CollectionSource(os, GetType(StoreVouchersPriorityTrans))
            currentObject = CType(Me.View.CurrentObject, PurchaseInvoiceH)

            collection.BeginUpdateCriteria()
            collection.Criteria.Add("Oid", New BinaryOperator("TargetOid", currentObject.Oid))
            collection.EndUpdateCriteria()

            e.View = Application.CreateListView(Application.FindListViewId(GetType(StoreVouchersPriorityTrans)), collection, True)

        End If
    End Sub

    Private Sub GatherPurchaseOrdersAction_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles GatherPurchaseOrdersAction.Execute
        ' The gather action works on both purchase voucher list views, the plain one and the
        ' Waiting one.
        If (Me.View.Id = "Store.PurchaseVoucherH_ListView_Waiting") Or (Me.View.Id = "Store.PurchaseVoucherH_ListView") Then
            ' This commit saves the Gather ticks the user has just made, so the separate object
            ' space opened below can read them from the database.
            Me.ObjectSpace.CommitChanges()
            Me.ObjectSpace.Refresh()
            Using objectSpace1 As IObjectSpace = Application.CreateObjectSpace
            ' The object space is cast to XPObjectSpace to reach its XPO Session, which is what
            ' ExecuteSproc needs.
            Dim uow1 As Session = CType(objectSpace1, DevExpress.ExpressApp.Xpo.XPObjectSpace).Session
            Dim collection As CollectionSource = New CollectionSource(objectSpace1, GetType(PurchaseVoucherH))
            ' The three criteria combine with AND: not yet gathered, marked Gather, and marked by
            ' the current user.
            collection.Criteria.Add("Gathered", New BinaryOperator("Gathered", False))
            collection.Criteria.Add("Gather", New BinaryOperator("Gather", True))
            collection.Criteria.Add("GatherUser", New BinaryOperator("GatherUser", SecuritySystem.CurrentUserId))
            ' The count must be more than one: with one voucher the message shows, and with two
            ' the checks go on.
            If collection.GetCount > 1 Then
                Dim FirstStoreRoomOid As Guid
                Dim IsFirstVoucher As Boolean = True
                ' The first voucher's store room becomes the reference, and each voucher is
                ' compared with it. With rooms A, A, B the third voucher raises the message and
                ' the sub exits before the procedure runs.
                For Each purchaseVoucher As PurchaseVoucherH In collection.List
                    If IsFirstVoucher = True Then
                        FirstStoreRoomOid = purchaseVoucher.StoreRoom.Oid
                        IsFirstVoucher = False
                    End If
                    If purchaseVoucher.StoreRoom.Oid <> FirstStoreRoomOid Then
                        MsgBox("Please Select PurchaseVoucher that belong to the same Store Room !")
                        Exit Sub
                    End If
                Next

                ' The user is loaded through the controller's object space, and only its Oid is
                ' sent as the procedure's single parameter.
                Dim currentUser As SecuritySystemUser = Me.ObjectSpace.GetObjectByKey(Of SecuritySystemUser)(SecuritySystem.CurrentUserId)
                uow1.ExecuteSproc("GatherPurchaseVouchers", New OperandValue() {New OperandValue(currentUser.Oid)})
            Else
                MsgBox("Please Select at least two Purchase Requist to Gather them !")
            End If
            End Using

            ' This commit and refresh also run after the two-voucher message, but not after the
            ' store-room Exit Sub. They make the view show the rows the procedure changed.
            Me.ObjectSpace.CommitChanges()
            Me.ObjectSpace.Refresh()
        End If
    End Sub


    Private Sub StopEntryVoucherAction_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles StopEntryVoucherAction.Execute
        ' The stop action works only on the entry voucher detail view, where the current object is
        ' the voucher being edited.
        If (Me.View.Id = "Store.EntryVoucherH_DetailView") Then


            Dim DetObject As EntryVoucherH = CType(Me.View.CurrentObject, EntryVoucherH)


            ' Every detail line of the voucher gets quantity 0.
            For Each EVD As EntryVoucherD In DetObject.EntryVoucherDs
                EVD.Quantity = 0
            Next

            Dim stopStatusCr As CriteriaOperator = CriteriaOperator.Parse("MakePositive = 1 AND Stopped = 1")
            ' FindObject returns the first EntryVoucherStatus matching both flags, or Nothing if
            ' none matches, and that result is assigned to the voucher either way.
            Dim stopStatusObj As EntryVoucherStatus = CType(Me.ObjectSpace.FindObject(GetType(EntryVoucherStatus), stopStatusCr), EntryVoucherStatus)
            DetObject.EntryVoucherStatus = stopStatusObj

            ' The zeroed quantities and the new status are saved in one commit, then reloaded.
            Me.ObjectSpace.CommitChanges()
            Me.ObjectSpace.Refresh()


        End If
    End Sub

    ''' <summary>
    ''' Sets the font size of the window to the number entered, for example 10 gives 10 points. The
    ''' size becomes the default font of the editors made from now on, and the current view's
    ''' controls take it at once.
    ''' </summary>
    Private Sub ChangeFontSize_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.ParametrizedActionExecuteEventArgs) Handles ChangeFontSize.Execute
        ' Nothing, 0 or a negative value such as -3 leaves the font unchanged.
        If IsNothing(e.ParameterCurrentValue) OrElse CSng(e.ParameterCurrentValue) <= 0 Then
            Exit Sub
        End If
        ' Only the size changes; the family is taken from the current default font.
        Dim NewFont As New System.Drawing.Font(DevExpress.Utils.AppearanceObject.DefaultFont.FontFamily, CSng(e.ParameterCurrentValue))
        DevExpress.Utils.AppearanceObject.DefaultFont = NewFont
        ' TryCast gives Nothing when the view's control is not a WinForms control, and then only
        ' the default font is changed.
        Dim ViewControl As System.Windows.Forms.Control = TryCast(Me.View.Control, System.Windows.Forms.Control)
        If Not IsNothing(ViewControl) Then
            ViewControl.Font = NewFont
        End If
    End Sub

End Class
