' Each popup action builds, just before its window opens, a list of document-status records that
' belong to the voucher header shown in the current view, and that list becomes the popup's
' content. Every handler follows the same steps. It creates a fresh object space and opens a
' collection source over the status type. It filters that source by the current header's Oid, then
' builds a list view from the status type's default list view ID. The handlers share no state
' beyond the controller's Application and View.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions

Public Class BSApprovalHistory

    ''' <summary>
    ''' InitializeComponent creates the popup actions that the Handles clauses below subscribe to,
    ''' and RegisterActions then hands that same components container to the controller.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

        ' Register created Actions in the Module's Actions collection.
        ' This registration is required for the Actions to work in the
        ' Web UI correctly (for instance, in a ListEditor). 
        ' This registration is also necessary for the correct work of 
        ' a declarative model of Actions or a mechanism for overriding 
        ' templates by actions in a Window.
        Me.RegisterActions(components)
    End Sub

#Region "Amendment Expenses Approval History"
    ''' <summary>
    ''' Runs as the amendment expenses popup opens; whatever is assigned to e.View is shown in the
    ''' popup. The view's current object must be a BSBudgetAmendmentExpensesVoucherH, because h.Oid
    ''' is read without a check.
    ''' </summary>
    Private Sub AmendmentExpensesApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles AmendmentExpensesApprovalHistory.CustomizePopupWindowParams
        ' A separate object space keeps the popup's loaded status rows apart from the detail
        ' view's own object space and its pending edits.
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSBudgetAmendmentExpensesVoucherDocStatus))

        Dim h As BSBudgetAmendmentExpensesVoucherH = View.CurrentObject

        ' Bracketing the change with Begin/EndUpdateCriteria makes the source apply the filter and
        ' reload once, at EndUpdateCriteria, rather than on each edit.
        maincol.BeginUpdateCriteria()
        ' The two-argument BinaryOperator compares with Equal, so only status rows whose header
        ' reference equals this header's Oid are listed; the first argument only keys the
        ' criterion in the dictionary.
        maincol.Criteria.Add("BSBudgetAmendmentExpensesVoucherH", New DevExpress.Data.Filtering.BinaryOperator("BSBudgetAmendmentExpensesVoucherH", h.Oid))
        maincol.EndUpdateCriteria()

        ' Passing True creates a root list view, which owns os and disposes it when the popup
        ' closes.
        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSBudgetAmendmentExpensesVoucherDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Amendment Revenue Approval History"
    ''' <summary>
    ''' Same steps as the expenses amendment handler, applied to amendment revenue status rows of
    ''' the current header.
    ''' </summary>
    Private Sub AmendmentRevenueApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles AmendmentRevenueApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSBudgetAmendmentRevenueVoucherDocStatus))

        Dim h As BSBudgetAmendmentRevenueVoucherH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSBudgetAmendmentRevenueVoucherH", New DevExpress.Data.Filtering.BinaryOperator("BSBudgetAmendmentRevenueVoucherH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSBudgetAmendmentRevenueVoucherDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Collections Approval History"
    ''' <summary>
    ''' Collections vouchers follow the same steps; the current object must be a
    ''' BSCollectionsVoucherH.
    ''' </summary>
    Private Sub CollectionsApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles CollectionsApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSCollectionsVoucherDocStatus))

        Dim h As BSCollectionsVoucherH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSCollectionsVoucherH", New DevExpress.Data.Filtering.BinaryOperator("BSCollectionsVoucherH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSCollectionsVoucherDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Expenses Approval History"
    ''' <summary>
    ''' Expenses vouchers: the criterion's property name must match the reference property on the
    ''' status class exactly, or loading the list fails.
    ''' </summary>
    Private Sub ExpensesApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles ExpensesApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSExpensesVocuherDocStatus))

        Dim h As BSExpensesVocuherH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSExpensesVocuherH", New DevExpress.Data.Filtering.BinaryOperator("BSExpensesVocuherH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSExpensesVocuherDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Journal Approval History"
    ''' <summary>
    ''' Journal vouchers follow the same steps, keyed on the BSJournalVocuherDocH reference of each
    ''' status row.
    ''' </summary>
    Private Sub JournalApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles JournalApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSJournalVocuherDocDocStatus))

        Dim h As BSJournalVocuherDocH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSJournalVocuherDocH", New DevExpress.Data.Filtering.BinaryOperator("BSJournalVocuherDocH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSJournalVocuherDocDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Repayments Approval History"
    ''' <summary>
    ''' Repayments vouchers follow the same steps; the current object must be a
    ''' BSRepaymentsVocuherH.
    ''' </summary>
    Private Sub RepaymentsApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles RepaymentsApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSRepaymentsVocuherDocStatus))

        Dim h As BSRepaymentsVocuherH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSRepaymentsVocuherH", New DevExpress.Data.Filtering.BinaryOperator("BSRepaymentsVocuherH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSRepaymentsVocuherDocStatus)), maincol, True)
    End Sub
#End Region

#Region "Revenues Approval History"
    ''' <summary>
    ''' Revenues vouchers follow the same steps, listing only the status rows tied to the current
    ''' BSRevenuesVoucherH.
    ''' </summary>
    Private Sub RevenuesApprovalHistory_CustomizePopupWindowParams(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.CustomizePopupWindowParamsEventArgs) Handles RevenuesApprovalHistory.CustomizePopupWindowParams
        Dim os As IObjectSpace = Application.CreateObjectSpace()

        Dim maincol As New CollectionSource(os, GetType(BSRevenuesVoucherDocStatus))

        Dim h As BSRevenuesVoucherH = View.CurrentObject

        maincol.BeginUpdateCriteria()
        maincol.Criteria.Add("BSRevenuesVoucherH", New DevExpress.Data.Filtering.BinaryOperator("BSRevenuesVoucherH", h.Oid))
        maincol.EndUpdateCriteria()

        e.View = Application.CreateListView(Application.FindListViewId(GetType(BSRevenuesVoucherDocStatus)), maincol, True)
    End Sub

    Private Sub RepaymentsApprovalHistory_Execute(sender As Object, e As PopupWindowShowActionExecuteEventArgs) Handles RepaymentsApprovalHistory.Execute

    End Sub
#End Region

End Class
