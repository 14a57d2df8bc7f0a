' Fills a return-custody voucher's detail lines from the employee's open custody records.
' ViewEmployeeCustody_Execute stores the voucher view in the shared eview field and opens a modal
' popup of matching assetsCustody records. ShowVouchers_Execute, attached to the dialog's OK
' action, and DoublClick_Handler, hooked by View_ControlsCreated on the popup list, each turn a
' custody into an assetsReturnsCustodyVoucherD. Both read eview, so the popup must first be opened
' by ViewEmployeeCustody_Execute.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.SystemModule
Partial Public Class ReturnCustodyVoucherController
    Inherits DevExpress.ExpressApp.ViewController

    'Inherit from a specific controller if needed: Updating.ObjectViewController or Editors.ObjectPropertyEditorController etc.    
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub

    Protected Overrides Sub OnFrameAssigned()
        MyBase.OnFrameAssigned()

        ' Perform various tasks depending on the target Frame.
    End Sub
    ''' <summary>
    ''' The ControlsCreated handler is added here and removed in OnDeactivated, so it is attached
    ''' once per activation.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Access and customize the target View control.
        AddHandler View.ControlsCreated, AddressOf View_ControlsCreated 'Call the handler after controls are created in the View
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()

        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        RemoveHandler View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()

    End Sub

    ''' <summary>
    ''' Makes every selected custody a detail of the voucher in eview. The detail is created in
    ''' eview's object space and the header and asset are fetched into that space, so all three
    ''' share one space. Each custody's date, quantity and SerialNo (as CustodyNo) are copied.
    ''' </summary>
    Private Sub ShowVouchers_Execute(ByVal sender As Object,
    ByVal e As SimpleActionExecuteEventArgs)
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        eview = Me.View
        Dim CustVoch As assetsReturnsCustodyVoucherH = CType(View.CurrentObject, assetsReturnsCustodyVoucherH)
        For Each fsc As assetsCustody In e.SelectedObjects
            Dim newdetail As assetsReturnsCustodyVoucherD = eview.ObjectSpace.CreateObject(Of assetsReturnsCustodyVoucherD)()
            newdetail.assetsReturnsCustodyVoucherH = eview.ObjectSpace.GetObject(Of assetsReturnsCustodyVoucherH)(CustVoch)
            newdetail.Asset = eview.ObjectSpace.GetObject(Of assetsAsset)(fsc.assetsAsset)
            CustVoch.assetsReturnsCustodyVoucherDs.Add(newdetail)
            newdetail.CustodyDate = fsc.CustodyDate
            newdetail.Quantity = fsc.AssetQuantity
            newdetail.CustodyNo = fsc.SerialNo
            fsc.Save()
        Next
        os.Dispose()
    End Sub
    ''' <summary>
    ''' Only the popup list with Id assetsCustody_ListView_Copy gets the double-click hook; no other
    ''' view gets one.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        If Not IsNothing(TryCast(Me.View, ListView)) Then
            If Me.View.Id.Equals("assetsCustody_ListView_Copy") Then
                AddHandler TryCast(Me.View, ListView).ProcessSelectedItem, AddressOf DoublClick_Handler
            End If

        End If
    End Sub
    ''' <summary>
    ''' Adds one custody as a detail, in the same way as ShowVouchers_Execute. sender is the popup
    ''' list, so its CurrentObject is the row that was double-clicked; the voucher comes from eview.
    ''' </summary>
    Private Sub DoublClick_Handler(ByVal sender As Object, ByVal e As EventArgs)

        Dim Custvoch As assetsReturnsCustodyVoucherH = TryCast(eview.CurrentObject, assetsReturnsCustodyVoucherH)

        Dim fsc As assetsCustody = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, assetsCustody)
        Dim newdetail As assetsReturnsCustodyVoucherD = eview.ObjectSpace.CreateObject(Of assetsReturnsCustodyVoucherD)()
        newdetail.assetsReturnsCustodyVoucherH = eview.ObjectSpace.GetObject(Of assetsReturnsCustodyVoucherH)(Custvoch)
        newdetail.Asset = eview.ObjectSpace.GetObject(Of assetsAsset)(fsc.assetsAsset)
        Custvoch.assetsReturnsCustodyVoucherDs.Add(newdetail)
        newdetail.CustodyDate = fsc.CustodyDate
        newdetail.Quantity = fsc.AssetQuantity
        newdetail.CustodyNo = fsc.SerialNo
        fsc.Save()

    End Sub
    ''' <summary>
    ''' Shared, so the view stored by the controller on the voucher view is visible to the
    ''' controller instance on the popup list.
    ''' </summary>
    Private Shared eview As DevExpress.ExpressApp.View, aSen As Object
    Private Sub ViewEmployeeCustody_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ViewEmployeeCustody.Execute
        Dim os As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        eview = Me.View
        Dim CustVoch As assetsReturnsCustodyVoucherH = CType(eview.CurrentObject, assetsReturnsCustodyVoucherH)
        Dim col As New DevExpress.Data.Filtering.CriteriaOperatorCollection
        ' One SerialNo <> CustodyNo condition per existing detail; with details A and B the And
        ' below becomes SerialNo<>A And SerialNo<>B, which keeps custodies already on the voucher
        ' out of the popup.
        For Each Vdet As assetsReturnsCustodyVoucherD In CustVoch.assetsReturnsCustodyVoucherDs
            col.Add(DevExpress.Data.Filtering.CriteriaOperator.Parse("SerialNo<> ?", Vdet.CustodyNo))
        Next
        Dim cs = New CollectionSource(os, GetType(assetsCustody))
        cs.BeginUpdateCriteria()
        ' The voucher's employee is fetched into os, the space the collection source queries,
        ' before it is compared.
        cs.Criteria.Add("EmployeeCustody", New DevExpress.Data.Filtering.BinaryOperator("EmployeeCustody", os.GetObject(Of FundAccountingSys.Module.tblEmployee)(CType(CustVoch.Employee, FundAccountingSys.Module.tblEmployee))))
        Dim EmptyDate As New DateTime(1)
        ' Only custodies with no end date that are not flagged SelectedAssets are listed.
        cs.Criteria.Add("EndCustodyDateYear", DevExpress.Data.Filtering.CriteriaOperator.Parse("EndCustodyDate is null"))
        cs.Criteria.Add("SelectedAssets", New DevExpress.Data.Filtering.BinaryOperator("SelectedAssets", False))
        cs.Criteria.Add("SerialNo", DevExpress.Data.Filtering.CriteriaOperator.And(col))
        cs.EndUpdateCriteria()
        Dim ListView As DevExpress.ExpressApp.ListView = Application.CreateListView("assetsCustody_ListView_Copy", cs, False)
        Dim dc As DialogController
        Dim showdetailsDialogShowViewParameters As DevExpress.ExpressApp.ShowViewParameters = New ShowViewParameters(ListView)
        showdetailsDialogShowViewParameters.TargetWindow = TargetWindow.NewModalWindow
        showdetailsDialogShowViewParameters.Context = TemplateContext.PopupWindow
        ' Controllers(0) below is this DialogController, the only one added, and
        ' ShowVouchers_Execute is attached to its DialogOK action.
        dc = Application.CreateController(Of DialogController)()
        showdetailsDialogShowViewParameters.Controllers.Add(dc)
        Dim cont2 As DevExpress.ExpressApp.Actions.SimpleAction = showdetailsDialogShowViewParameters.Controllers(0).Actions("DialogOK")
        AddHandler showdetailsDialogShowViewParameters.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf Me.ShowVouchers_Execute
        Dim svs As DevExpress.ExpressApp.ShowViewSource = New DevExpress.ExpressApp.ShowViewSource((Me.Frame), Nothing)
        Application.ShowViewStrategy.ShowView(showdetailsDialogShowViewParameters, svs)
        Return

    End Sub


End Class
