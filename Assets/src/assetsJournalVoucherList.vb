' Lets a user pick journal voucher detail lines and copy them as detail lines of the
' capitalization voucher header in the current view. The action lists filtered tblJournalVoucherD
' rows in a modal OK/Cancel popup. OK copies each selected row, and double-clicking a row copies
' that row alone. Both copy paths write into the header view's object space, which the action
' stores in the shared eview field, so the action must run first. Each copy keeps the source Oid,
' so the next run of the action leaves that row out.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports FundAccountingSys.Module
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.SystemModule
Imports Store

Public Class assetsJournalVoucherList
    Inherits DevExpress.ExpressApp.ViewController

    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer

    ' Required by the Component Designer
    Friend WithEvents assetsJournalVoucherListAction As DevExpress.ExpressApp.Actions.SimpleAction

    ''' <summary>
    ''' Shared, not per instance, so the instance of this controller that attaches to the popup list
    ''' view can still reach the header view the action stored; it keeps that value until the action
    ''' runs again.
    ''' </summary>
    Private Shared eview As DevExpress.ExpressApp.View

    Private Shared aSen As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    '''<remarks></remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.assetsJournalVoucherListAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'assetsJournalVoucherListAction
        '
        Me.assetsJournalVoucherListAction.Caption = "Select Journal Voucher"
        Me.assetsJournalVoucherListAction.Category = "JVoucherList"
        Me.assetsJournalVoucherListAction.ConfirmationMessage = Nothing
        Me.assetsJournalVoucherListAction.Id = "assetsJournalVoucherListAction"
        Me.assetsJournalVoucherListAction.ImageName = Nothing
        Me.assetsJournalVoucherListAction.Shortcut = Nothing
        Me.assetsJournalVoucherListAction.Tag = Nothing
        Me.assetsJournalVoucherListAction.TargetObjectsCriteria = Nothing
        Me.assetsJournalVoucherListAction.TargetObjectType = GetType(assetsCapitalizationVoucherH)
        Me.assetsJournalVoucherListAction.TargetViewId = Nothing
        Me.assetsJournalVoucherListAction.ToolTip = Nothing
        Me.assetsJournalVoucherListAction.TypeOfView = Nothing

    End Sub

    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub
    ''' <summary>
    ''' Subscribes on every view this controller attaches to; View_ControlsCreated decides whether
    ''' it is the popup list, and OnDeactivated removes the same delegate.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()

        ' Perform various tasks depending on the target View.
        AddHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub
    Protected Overrides Sub OnDeactivated()
        RemoveHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub
    ''' <summary>
    ''' Handler for the popup's OK button: each selected source row becomes one new detail with
    ''' Quantity 1, created in eview's object space so it sits beside the header rather than in the
    ''' popup's space.
    ''' </summary>
    Private Sub ShowVouchers_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs)
        Dim currentVoucher As assetsCapitalizationVoucherH
        currentVoucher = CType(View.CurrentObject, assetsCapitalizationVoucherH)
        Dim VoucherD As assetsCapitalizationVoucherD

        For Each obj As tblJournalVoucherD In e.SelectedObjects
            VoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()

            VoucherD.assetsCapitalizationVoucherH = currentVoucher
            VoucherD.VoucherType = CaptionHelper.GetLocalizedText("Texts", "JournalVoucherType")
            VoucherD.VoucherNo = obj.tblJournalVoucherH.SerialNo
            VoucherD.DetailsVoucherNo = obj.SerialNo
            VoucherD.VoucherDate = obj.tblJournalVoucherH.CreatingDate
            VoucherD.Amount = obj.Amount
            ' EquivalentAmount is Amount times the row's CurrencyRate, e.g. 200 at rate 3.5 gives
            ' 700.
            VoucherD.EquivalentAmount = obj.Amount * obj.CurrencyRate
            VoucherD.Quantity = 1.0
            VoucherD.Description = obj.LineDescription
            ' The source currency belongs to another object space, so GetObject fetches the same
            ' record inside eview's space before assigning it.
            VoucherD.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(obj.tblCurrency)
            ' The stored Oid is what the action's "oid <>" terms read, so this row is hidden next
            ' time the list opens.
            VoucherD.VoucherOid = obj.Oid
            currentVoucher.assetsCapitalizationVoucherDs.Add(VoucherD)

            obj.Save()

        Next
    End Sub

    ''' <summary>
    ''' The header must be the view's current object; the view is kept in eview for the popup
    ''' handlers.
    ''' </summary>
    Private Sub assetsJournalVoucherListAction_Execute(ByVal sender As Object, ByVal e As SimpleActionExecuteEventArgs) Handles assetsJournalVoucherListAction.Execute
        Dim currentSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        eview = Me.View
        Dim currentVoucher As assetsCapitalizationVoucherH
        currentVoucher = CType(View.CurrentObject, assetsCapitalizationVoucherH)

        Dim assetsVDetail As assetsCapitalizationVoucherD

        Dim criterialist As New CriteriaOperatorCollection
        ' Each existing detail adds one exclusion term, e.g. details from source Oids 5 and 9 give
        ' oid <> 5 And oid <> 9.
        For Each assetsVDetail In currentVoucher.assetsCapitalizationVoucherDs
            criterialist.Add(CriteriaOperator.Parse("oid<> ? ", assetsVDetail.VoucherOid))
        Next

        Dim cs As New CollectionSource(currentSpace, GetType(tblJournalVoucherD))
        ' Terms added between BeginUpdateCriteria and EndUpdateCriteria are applied together
        ' rather than after each Add.
        cs.BeginUpdateCriteria()
        ' Requires an assetsSettings record with SerialNo 1; only rows on its
        ' AssetsMediatorFixedAssetsAccount, not marked SelectedAssets and with transactionType 0
        ' are listed.
        cs.Criteria.Add("tblAccount", New BinaryOperator("tblAccount", currentSpace.FindObject(Of assetsSettings)(New BinaryOperator("SerialNo", 1)).AssetsMediatorFixedAssetsAccount))
        cs.Criteria.Add("SelectedAssets", New BinaryOperator("SelectedAssets", False))
        cs.Criteria.Add("transactionType", New BinaryOperator("transactionType", 0))

        cs.Criteria.Add("oid", CriteriaOperator.And(criterialist))
        cs.EndUpdateCriteria()
        Dim assetslistview As DevExpress.ExpressApp.ListView = Nothing


        ' This id must match the one View_ControlsCreated checks, or double-click copying is never
        ' hooked up.
        assetslistview = Application.CreateListView("FundAccountingSys.Module.assetsJournalVoucherList", cs, False)
        Dim svp As New ShowViewParameters(assetslistview)
        svp.TargetWindow = TargetWindow.NewModalWindow
        svp.Context = TemplateContext.PopupWindow
        ' The DialogController supplies the DialogOK action that ShowVouchers_Execute is attached
        ' to below.
        svp.Controllers.Add(Application.CreateController(Of DialogController)())
        Dim action1 As DevExpress.ExpressApp.Actions.SimpleAction = CType(svp.Controllers(0).Actions("DialogOK"), DevExpress.ExpressApp.Actions.SimpleAction)
        AddHandler svp.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowVouchers_Execute
        Dim showViewSource As New ShowViewSource(Frame, Nothing)
        Application.ShowViewStrategy.ShowView(svp, showViewSource)

        currentSpace.CommitChanges()
        currentSpace.Dispose()
    End Sub

    ''' <summary>
    ''' Hooks double-click only when this controller sits on the popup list view the action opens.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As EventArgs)
        If Not IsNothing(TryCast(View, DevExpress.ExpressApp.ListView)) Then
            If View.Id.Equals("FundAccountingSys.Module.assetsJournalVoucherList") Then
                AddHandler TryCast(View, DevExpress.ExpressApp.ListView).ProcessSelectedItem, AddressOf DoublClick_Handler
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the single row opened in the popup into the header held in eview, with the same field
    ''' mapping as ShowVouchers_Execute.
    ''' </summary>
    Private Sub DoublClick_Handler(ByVal sender As Object, ByVal e As EventArgs)
        Dim currentSpace As IObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace
        Dim currentVoucher As assetsCapitalizationVoucherH = TryCast(eview.CurrentObject, assetsCapitalizationVoucherH)
        Dim VoucherD As assetsCapitalizationVoucherD

        ' The sender is the popup list view, so its current object is the row that was opened.
        Dim obj As tblJournalVoucherD = TryCast(CType(sender, DevExpress.ExpressApp.View).CurrentObject, tblJournalVoucherD)

        VoucherD = eview.ObjectSpace.CreateObject(Of assetsCapitalizationVoucherD)()

        VoucherD.assetsCapitalizationVoucherH = currentVoucher
        VoucherD.VoucherType = CaptionHelper.GetLocalizedText("Texts", "JournalVoucherType")
        VoucherD.VoucherNo = obj.tblJournalVoucherH.SerialNo
        VoucherD.DetailsVoucherNo = obj.SerialNo
        VoucherD.VoucherDate = obj.tblJournalVoucherH.CreatingDate
        VoucherD.Amount = obj.Amount
        VoucherD.EquivalentAmount = obj.Amount * obj.CurrencyRate
        VoucherD.Quantity = 1.0
        VoucherD.Description = obj.LineDescription
        VoucherD.Currency = eview.ObjectSpace.GetObject(Of tblCurrency)(obj.tblCurrency)
        VoucherD.VoucherOid = obj.Oid
        currentVoucher.assetsCapitalizationVoucherDs.Add(VoucherD)

        obj.Save()
        currentSpace.Dispose()
    End Sub
End Class
