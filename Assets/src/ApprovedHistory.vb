' An XAF view controller whose popup actions each show the approval status history of the voucher
' currently open in the view. Each of the eight CustomizePopupWindowParams handlers covers one
' voucher kind. It creates a fresh object space, filters that kind's doc-status records to the
' current voucher header, and gives the popup a list view over the result. The handlers share no
' state and read only the controller's View and Application when their action fires. The actions
' and their Handles wiring come from the designer half of this partial class.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Data.Filtering

Partial Public Class ApprovedHistory
    Inherits ViewController

    ''' <summary>
    ''' InitializeComponent builds the designer-made actions inside the components container, so it
    ''' must run first. RegisterActions then attaches those actions to this controller, and without
    ''' it none of the popups below would appear.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
        ' Target required Views (via the TargetXXX properties) and create their Actions.
    End Sub
    ''' <summary>
    ''' These lifecycle overrides only call the base implementation. Any work added to them should
    ''' keep the MyBase call.
    ''' </summary>
    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

        ' Access and customize the target Frame (or Window) via the Frame property.
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Perform various tasks depending on the target View.

    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target View control.

    End Sub
    ''' <summary>
    ''' Any event subscribed in OnActivated should be released here, before the base call.
    ''' </summary>
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Runs each time the action is invoked, before the popup window opens. The list it builds is
    ''' read from a separate object space, not from the one behind the current view.
    ''' </summary>
    Private Sub ApprovedCapHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedCapHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsCapitalizationVoucherDocStatus))
        ' The designer sets TargetObjectType to this voucher type, so the implicit cast holds.
        ' If no object is current, obj is Nothing and the list is left empty.
        Dim obj As assetsCapitalizationVoucherH = Me.View.CurrentObject
        ' Batching the criteria change between Begin and EndUpdateCriteria makes the collection
        ' reload once, after the filter is in place, rather than first loading every status
        ' record.
        cs.BeginUpdateCriteria()
        ' The Criteria key only names this filter entry in the collection's dictionary. With no
        ' current voucher, the always-false "1 = 0" yields an empty list. Otherwise BinaryOperator
        ' uses its default Equal, comparing the reference property to the header's Oid passed as
        ' text. Records pointing at another voucher are excluded.
        cs.Criteria.Add("assetsCapitalizationVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsCapitalizationVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        ' This list view ID must exist in the application model. True makes the popup a root
        ' view, so it owns and disposes its object space.
        e.View = Application.CreateListView("assetsCapitalizationVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Same sequence as the capitalization handler, for cancelled-depreciation vouchers. The
    ''' doc-status type, the criteria property path and the list view ID must all name the same
    ''' kind, or the popup shows the wrong records or fails to build.
    ''' </summary>
    Private Sub ApprovedCancelDepreciationHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedCancelDepreciationHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsCancelDepreciationVoucherDocStatus))
        Dim obj As assetsCancelDepreciationVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsCancelDepreciationVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsCancelDepreciationVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        ' As in every handler here, passing True makes the popup own and dispose the object space
        ' created above.
        e.View = Application.CreateListView("assetsCancelDepreciationVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Transfer vouchers: same filter-by-header steps, against the transfer doc-status type.
    ''' </summary>
    Private Sub ApprovedTransferHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedTransferHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsTransferVoucherDocStatus))
        Dim obj As assetsTransferVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsTransferVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsTransferVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsTransferVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Sale vouchers: the cast to assetsSaleVoucherH assumes the action is only shown for sale
    ''' vouchers, as the other handlers assume for their own kinds.
    ''' </summary>
    Private Sub ApprovedSaleHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedSaleHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsSaleVoucherDocStatus))
        Dim obj As assetsSaleVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsSaleVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsSaleVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsSaleVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Returns-custody vouchers follow the same steps. The property path
    ''' "assetsReturnsCustodyVoucherH" must exist on the doc-status type for the criterion to
    ''' evaluate.
    ''' </summary>
    Private Sub ApprovedReturnsCustodyHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedReturnsCustodyHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsReturnsCustodyVoucherDocStatus))
        Dim obj As assetsReturnsCustodyVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsReturnsCustodyVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsReturnsCustodyVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsReturnsCustodyVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Exclusion vouchers, filtered by the current exclusion header.
    ''' </summary>
    Private Sub ApprovedExclusionHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedExclusionHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsExclusionVoucherDocStatus))
        Dim obj As assetsExclusionVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsExclusionVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsExclusionVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsExclusionVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Depreciation vouchers, filtered by the current depreciation header. This is distinct from
    ''' the cancelled-depreciation handler above, which uses its own types.
    ''' </summary>
    Private Sub ApprovedDepreciationHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedDepreciationHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsDepreciationVoucherDocStatus))
        Dim obj As assetsDepreciationVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsDepreciationVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsDepreciationVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsDepreciationVoucherDocStatus_ListView", cs, True)
    End Sub
    ''' <summary>
    ''' Custody vouchers: the last of the eight handlers, with the same empty-list behaviour when no
    ''' voucher is current.
    ''' </summary>
    Private Sub ApprovedCustodyHistoryAction_CustomizePopupWindowParams(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ApprovedCustodyHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim cs As New DevExpress.ExpressApp.CollectionSource(os, GetType(assetsCustodyVoucherDocStatus))
        Dim obj As assetsCustodyVoucherH = Me.View.CurrentObject
        cs.BeginUpdateCriteria()
        cs.Criteria.Add("assetsCustodyVoucherH", If(obj Is Nothing, CriteriaOperator.Parse("1 = 0"), New BinaryOperator("assetsCustodyVoucherH", obj.Oid.ToString())))
        cs.EndUpdateCriteria()
        e.View = Application.CreateListView("assetsCustodyVoucherDocStatus_ListView", cs, True)
    End Sub
End Class
