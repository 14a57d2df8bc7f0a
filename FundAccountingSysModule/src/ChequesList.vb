' Lets a user pick saved cheques into the current bank voucher from a modal lookup list, and turns
' each pick into a voucher detail line. ChequesListAction_Execute builds a filtered cheque
' collection in its own object space, stores the voucher view in the Shared eview and opens the
' popup. ShowCheques_Execute is attached to the dialog's DialogOK action, and DoublClick_Handler
' handles a double-click in the popup list. Both create a tblBankVoucherD in the voucher's object
' space, re-fetch every referenced object there with GetObject, and add the line to the voucher's
' tblBankVoucherDs. The AutamaticChequeRef they copy is what the next lookup uses to hide cheques
' already on the voucher.
Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.XtraReports.UI
Imports DevExpress.Xpo.DB
Imports DevExpress.ExpressApp.SystemModule
Public Class ChequesList
    Inherits DevExpress.ExpressApp.ViewController

    '''<summary>
    '''Required designer variable.
    '''</summary>
    Private components As System.ComponentModel.IContainer = Nothing
    ''' <summary>
    ''' Offered for views whose objects are tblBankVoucherH; its Execute event is handled by
    ''' ChequesListAction_Execute.
    ''' </summary>
    Friend WithEvents ChequesListAction As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Shared so that the controller instance attached to the popup cheque list can reach the
    ''' voucher view. Each ChequesListAction_Execute overwrites it and DoublClick_Handler reads it,
    ''' so it holds the voucher view of the most recent lookup.
    ''' </summary>
    Dim Shared eview As View
    Dim Shared aSen As Object

    ''' <summary>
    ''' Designer constructor: runs the parameterless constructor, which builds the action, then lets
    ''' the given container own this controller.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Register controller actions for instant editors (http://www.devexpress.com/Support/Center/e/T69784.aspx).
        RegisterActions(components)
    End Sub

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    '''<param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components owns ChequesListAction, so disposing it also releases the action.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ChequesListAction = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ChequesListAction
        '
        Me.ChequesListAction.Caption = "Select Cheques "
        Me.ChequesListAction.Category = "chequesList"
        Me.ChequesListAction.ConfirmationMessage = Nothing
        Me.ChequesListAction.Id = "ChequesListAction"
        Me.ChequesListAction.ImageName = Nothing
        Me.ChequesListAction.Shortcut = Nothing
        Me.ChequesListAction.Tag = Nothing
        Me.ChequesListAction.TargetObjectsCriteria = Nothing
        Me.ChequesListAction.TargetObjectType = GetType(FundAccountingSys.Module.tblBankVoucherH)
        Me.ChequesListAction.TargetViewId = ""
        Me.ChequesListAction.ToolTip = Nothing
        Me.ChequesListAction.TypeOfView = GetType(DevExpress.ExpressApp.View)
        '
        'ChequesList
        '
        Me.TypeOfView = GetType(DevExpress.ExpressApp.View)

    End Sub

    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Subscribed for every view this controller is active on; View_ControlsCreated narrows the
        ' work down to the cheque lookup list.
        AddHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
    End Sub

    Protected Overrides Sub OnDeactivated()
        ' Mirrors OnActivated so the handler is attached once per activation and is not left on
        ' the view afterwards.
        RemoveHandler Me.View.ControlsCreated, AddressOf View_ControlsCreated
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Here Me.View is still the voucher view, so the header comes from its CurrentObject and each
    ''' line is created in that view's object space. One line is made per selected cheque, and
    ''' selecting nothing adds nothing.
    ''' </summary>
    Private Sub ShowCheques_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs)
        Dim AccVoucher As tblBankVoucherH = Me.View.CurrentObject

        ' The selected cheques belong to the lookup object space, which is why each referenced
        ' object below is re-fetched into this object space with GetObject before it is assigned.
        For Each cheque As tblCheques In e.SelectedObjects
            Dim newBankVoucherDetail As tblBankVoucherD = Me.View.ObjectSpace.CreateObject(Of tblBankVoucherD)()
            newBankVoucherDetail.tblBankVoucherH = AccVoucher
            ' CheckRef is assigned again from ChequeRef further down, and that later value is the
            ' one that stays.
            newBankVoucherDetail.CheckRef = cheque.SerialNo
            newBankVoucherDetail.tblAccount = Me.ObjectSpace.GetObject(Of tblAccount)(cheque.tblAccount)
            newBankVoucherDetail.tblAccountRef = Me.ObjectSpace.GetObject(Of BasicDefinitionObject)(cheque.tblChequesBox)
            newBankVoucherDetail.Amount = cheque.ChequeAmount
            newBankVoucherDetail.tblBank = Me.ObjectSpace.GetObject(Of tblBank)(cheque.tblBank)
            newBankVoucherDetail.tblBankBranch = Me.ObjectSpace.GetObject(Of tblBankBranch)(cheque.tblBankBranch)
            newBankVoucherDetail.CheckRef = cheque.ChequeRef
            ' ChequesListAction_Execute compares this field with ChequeRef to keep the cheque out
            ' of later lookups for this voucher.
            newBankVoucherDetail.AutamaticChequeRef = cheque.ChequeRef
            newBankVoucherDetail.tblCheques = Me.ObjectSpace.GetObject(Of tblCheques)(cheque)
            newBankVoucherDetail.CheckTransferNo = cheque.ChequeTransferNO
            newBankVoucherDetail.tblFund = Me.ObjectSpace.GetObject(Of tblFund)(cheque.tblFund)
            newBankVoucherDetail.CheckTransferDate = cheque.ChequeDate
            newBankVoucherDetail.ChequeAccountNumber = cheque.ChequeAccountNumber
            newBankVoucherDetail.ChequePayeeName = cheque.ChequePayeeName

            AccVoucher.tblBankVoucherDs.Add(newBankVoucherDetail)

        Next

    End Sub

    ''' <summary>
    ''' Everything used for filtering is loaded into the new object space os, which also backs the
    ''' popup's collection. The voucher itself is read from the current view.
    ''' </summary>
    Private Sub ChequesListAction_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SimpleActionExecuteEventArgs) Handles ChequesListAction.Execute
        Dim os As IObjectSpace = Application.CreateObjectSpace()
        ' Has to be set before the popup opens, because DoublClick_Handler reads the voucher from
        ' it.
        eview = Me.View
        Dim UnderProcessVoucher As tblBankVoucherH = View.CurrentObject
        Dim CurrencyOfAccount As tblCurrency = os.GetObject(Of tblCurrency)(UnderProcessVoucher.tblCurrency)
        Dim GridHeaderTransactionType As TransactionType = os.GetObject(Of TransactionType)(UnderProcessVoucher.TransactionType)
        Dim newCheckCollection As CollectionSource
        newCheckCollection = New CollectionSource(os, GetType(tblCheques))
        Dim BankAcc As tblBankSubAccount = os.GetObject(Of tblBankSubAccount)(UnderProcessVoucher.tblBankSubAccount)
        Dim BankAccounts As XPCollection(Of tblBankAccount)
        If Not IsNothing(BankAcc) Then
            ' The Type string picks which subclass to cast to. A Type outside these six values
            ' leaves BankAccounts as Nothing.
            If BankAcc.Type = "BankSubAccCurrent" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubAccCurrent).tblBankAccounts
            ElseIf BankAcc.Type = "Deposits" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubDeposits).tblBankAccounts
            ElseIf BankAcc.Type = "AccOther" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubAccOther).tblBankAccounts
            ElseIf BankAcc.Type = "AccSaving" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubAccSaving).tblBankAccounts
            ElseIf BankAcc.Type = "Special" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubSpecial).tblBankAccounts
            ElseIf BankAcc.Type = "DeferredPaymentchecks" Then
                BankAccounts = CType(UnderProcessVoucher.tblBankSubAccount, tblBankSubAccDeferredPaymentchecks).tblBankAccounts
            End If

        End If

        ' Every branch below uses this currency criterion, so only cheques in the voucher's
        ' currency are listed.
        Dim CriteriaCurrency As New BinaryOperator("tblCurrency", CurrencyOfAccount)
        Dim Banklookup As tblBank

        ' Both bank-bound transaction types read BankAccounts.Object(0) below. A missing
        ' sub-account, an unmatched Type or an empty account list is therefore stopped here with a
        ' message before that read.
        If (UnderProcessVoucher.TransactionType.IsChecksundercollection = True OrElse UnderProcessVoucher.TransactionType.IsDefferedCheque = True) AndAlso (BankAccounts Is Nothing OrElse BankAccounts.Count = 0) Then
            Throw New UserFriendlyException("Select a bank sub-account that has at least one bank account.")
        End If
        ' Cheques are limited to the bank of the sub-account's first bank account. For example,
        ' with accounts at bank X and then bank Y, only cheques whose AccountRefbank is X are
        ' listed.
        If UnderProcessVoucher.TransactionType.IsChecksundercollection = True Then
            Banklookup = os.GetObject(Of tblBank)(BankAccounts.Object(0).tblBank)
            newCheckCollection.Criteria.Add("AccountRefbank", New BinaryOperator("AccountRefbank.Oid", Banklookup.Oid))
            newCheckCollection.Criteria.Add("tblCurrency", CriteriaCurrency)
            newCheckCollection.Criteria.Add("IsSelected", New BinaryOperator("IsSelected", False))
            ' Keeps cheques not yet marked IsSelected whose account group lists the voucher's
            ' transaction type among its TransactionTypes. Criteria stored under different keys in
            ' the CollectionSource are combined with AND.
            newCheckCollection.Criteria.Add("TransactionType", New ContainsOperator("tblAccount.tblAccountGroup.TransactionTypes", New BinaryOperator("Oid", GridHeaderTransactionType.Oid)))
        ElseIf UnderProcessVoucher.TransactionType.IsDefferedCheque = True Then
            Dim AccBank1 As tblBank

            AccBank1 = os.GetObject(Of tblBank)(BankAccounts.Object(0).tblBank)
            newCheckCollection.Criteria.Add("AccountRefbank", New BinaryOperator("AccountRefbank.Oid", AccBank1.Oid))
            newCheckCollection.Criteria.Add("tblCurrency", CriteriaCurrency)
            newCheckCollection.Criteria.Add("IsSelected", New BinaryOperator("IsSelected", False))
            newCheckCollection.Criteria.Add("TransactionType", New ContainsOperator("tblAccount.tblAccountGroup.TransactionTypes", New BinaryOperator("Oid", GridHeaderTransactionType.Oid)))
        Else
            ' Other transaction types get the same currency, IsSelected and transaction-type
            ' filters, with no bank restriction.
            newCheckCollection.Criteria.Add("tblCurrency", CriteriaCurrency)
            newCheckCollection.Criteria.Add("IsSelected", New BinaryOperator("IsSelected", False))
            newCheckCollection.Criteria.Add("TransactionType", New ContainsOperator("tblAccount.tblAccountGroup.TransactionTypes", New BinaryOperator("Oid", GridHeaderTransactionType.Oid)))
        End If

        ' Worked example: existing lines with AutamaticChequeRef A1, A1 and B2 add two criteria,
        ' keyed SerialNoA1 and SerialNoB2. The result is ChequeRef <> A1 AND ChequeRef <> B2.
        If Not IsNothing(UnderProcessVoucher.tblBankVoucherDs) Then
            For Each d As tblBankVoucherD In UnderProcessVoucher.tblBankVoucherDs
                ' A cheque is excluded when its ChequeRef equals an existing line's
                ' AutamaticChequeRef. Each exclusion gets its own key, and a ref already
                ' keyed is added only once.
                If Not newCheckCollection.Criteria.ContainsKey("SerialNo" & d.AutamaticChequeRef) Then
                    newCheckCollection.Criteria.Add("SerialNo" & d.AutamaticChequeRef, New BinaryOperator("ChequeRef", d.AutamaticChequeRef, BinaryOperatorType.NotEqual))
                End If
            Next d
        End If

        ' This Id must match the one View_ControlsCreated checks, or double-clicks in the popup
        ' add nothing.
        Dim lvChequeList As ListView = Application.CreateListView("tblCheques_LookupListView_ChequeListController", newCheckCollection, False)
        Dim svp As New ShowViewParameters(lvChequeList)
        ' Shown as a modal popup, with DialogController supplying the DialogOK action used below.
        svp.TargetWindow = TargetWindow.NewModalWindow
        svp.Context = TemplateContext.PopupWindow
        svp.Controllers.Add(Application.CreateController(Of DialogController)())
        Dim dc As DialogController = svp.Controllers(0)
        Dim Accept As SimpleAction = CType(svp.Controllers(0).Actions("DialogOK"), SimpleAction)


        ' The handler is bound to this controller instance, so when it runs Me.View still refers
        ' to the voucher view.
        AddHandler svp.Controllers(0).Actions("DialogOK").ProcessCreatedView, AddressOf ShowCheques_Execute
        Application.ShowViewStrategy.ShowView(svp, New ShowViewSource(Me.Frame, Nothing))
        os.CommitChanges()
    End Sub

    ''' <summary>
    ''' Runs in whichever instance is active on a view. Only on the cheque lookup list is
    ''' ProcessSelectedItem routed to DoublClick_Handler, so a double-click there adds that cheque
    ''' to the voucher directly.
    ''' </summary>
    Private Sub View_ControlsCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not IsNothing(TryCast(Me.View, ListView)) Then
            If Me.View.Id.Equals("tblCheques_LookupListView_ChequeListController") Then
                AddHandler TryCast(Me.View, ListView).ProcessSelectedItem, AddressOf DoublClick_Handler
            End If
        End If
    End Sub

    ''' <summary>
    ''' Here Me.View is the popup list, so the voucher view comes from eview, and the double-clicked
    ''' cheque is the sender view's CurrentObject. It builds the same line as ShowCheques_Execute
    ''' for this one cheque, in eview's object space.
    ''' </summary>
    Private Sub DoublClick_Handler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim VouchH As tblBankVoucherH = TryCast(eview.CurrentObject, tblBankVoucherH)
        Dim cheque As tblCheques = TryCast(CType(sender, View).CurrentObject, tblCheques)
        Dim newBankVoucherDetail As tblBankVoucherD = eview.ObjectSpace.CreateObject(Of tblBankVoucherD)()
        newBankVoucherDetail.CheckRef = cheque.SerialNo
        newBankVoucherDetail.tblBankVoucherH = VouchH
        newBankVoucherDetail.tblAccount = eview.ObjectSpace.GetObject(Of tblAccount)(cheque.tblAccount)
        newBankVoucherDetail.tblAccountRef = eview.ObjectSpace.GetObject(Of BasicDefinitionObject)(cheque.tblChequesBox)
        newBankVoucherDetail.Amount = cheque.ChequeAmount
        newBankVoucherDetail.tblBank = eview.ObjectSpace.GetObject(Of tblBank)(cheque.tblBank)
        newBankVoucherDetail.tblBankBranch = eview.ObjectSpace.GetObject(Of tblBankBranch)(cheque.tblBankBranch)
        newBankVoucherDetail.CheckRef = cheque.ChequeRef
        newBankVoucherDetail.AutamaticChequeRef = cheque.ChequeRef
        newBankVoucherDetail.tblCheques = eview.ObjectSpace.GetObject(Of tblCheques)(cheque)
        newBankVoucherDetail.CheckTransferNo = cheque.ChequeTransferNO
        newBankVoucherDetail.tblFund = eview.ObjectSpace.GetObject(Of tblFund)(cheque.tblFund)
        newBankVoucherDetail.CheckTransferDate = cheque.ChequeDate
        newBankVoucherDetail.ChequeAccountNumber = cheque.ChequeAccountNumber
        newBankVoucherDetail.ChequePayeeName = cheque.ChequePayeeName
        VouchH.tblBankVoucherDs.Add(newBankVoucherDetail)
    End Sub
End Class
