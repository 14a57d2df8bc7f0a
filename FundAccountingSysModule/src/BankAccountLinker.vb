' Adds seven actions to views of tblBankAccount, and each one creates one kind of bank sub-account
' for the current account. Every action is built into the components container in
' InitializeComponent, registered with the controller in the parameterless constructor, and bound
' to its handler through a WithEvents field and a Handles clause. Each handler follows the same
' order: read the view's current object, create the sub-account in the controller's ObjectSpace,
' derive its two names from the account's names, link it to the account, then commit. The view and
' its object space are the only state the handlers share.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions


''' <summary>
''' One action per bank sub-account type on tblBankAccount. Each action's target criteria
''' enables it only while that sub-account reference is null, so these actions give an account
''' at most one of each.
''' </summary>
Public Class BankAccountLinker
    Inherits ViewController

    ''' <summary>
    ''' Owns all seven actions, because each one is constructed with this container. Disposing it in
    ''' Dispose therefore disposes them too.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents on these fields is what lets the Handles clauses below attach each handler.
    ''' Assigning a new action to a field moves the handler to the new instance.
    ''' </summary>
    Friend WithEvents SpecialAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents DepositsAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents SavingAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ChecksUnderCollectionAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CurrentAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents OtherAccount As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents DeferredPaymentChecksAccount As DevExpress.ExpressApp.Actions.SimpleAction

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's parameterless constructor, so the actions exist and are
        ' registered before the controller joins the container.
        MyClass.New()
        ' Adding the controller to the container makes the container dispose it along with its
        ' other components.
        Container.Add(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs after the actions are disposed, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DepositsAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.SavingAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CurrentAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.SpecialAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ChecksUnderCollectionAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.OtherAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DeferredPaymentChecksAccount = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'DepositsAccount
        '
        Me.DepositsAccount.Caption = "Deposits Account"
        Me.DepositsAccount.Category = "DepositsAccount"
        Me.DepositsAccount.ConfirmationMessage = Nothing
        Me.DepositsAccount.Id = "DepositsAccount"
        Me.DepositsAccount.ImageName = Nothing
        Me.DepositsAccount.Shortcut = Nothing
        Me.DepositsAccount.Tag = Nothing
        Me.DepositsAccount.TargetObjectsCriteria = "[tblBankSubDeposits] Is Null"
        Me.DepositsAccount.TargetObjectType = GetType(tblBankAccount)
        Me.DepositsAccount.TargetViewId = Nothing
        Me.DepositsAccount.ToolTip = Nothing
        Me.DepositsAccount.TypeOfView = Nothing
        '
        'SavingAccount
        '
        Me.SavingAccount.Caption = "Saving Account"
        Me.SavingAccount.Category = "SavingAccount"
        Me.SavingAccount.ConfirmationMessage = Nothing
        Me.SavingAccount.Id = "SavingAccount"
        Me.SavingAccount.ImageName = Nothing
        Me.SavingAccount.Shortcut = Nothing
        Me.SavingAccount.Tag = Nothing
        Me.SavingAccount.TargetObjectsCriteria = "[tblBankSubAccSaving] Is Null"
        Me.SavingAccount.TargetObjectType = GetType(tblBankAccount)
        Me.SavingAccount.TargetViewId = Nothing
        Me.SavingAccount.ToolTip = Nothing
        Me.SavingAccount.TypeOfView = Nothing
        '
        'CurrentAccount
        '
        Me.CurrentAccount.Caption = "Current Account"
        Me.CurrentAccount.Category = "CurrentAccount"
        Me.CurrentAccount.ConfirmationMessage = Nothing
        Me.CurrentAccount.Id = "CurrentAccount"
        Me.CurrentAccount.ImageName = Nothing
        Me.CurrentAccount.Shortcut = Nothing
        Me.CurrentAccount.Tag = Nothing
        Me.CurrentAccount.TargetObjectsCriteria = "[tblBankSubAccCurrent] Is Null"
        Me.CurrentAccount.TargetObjectType = GetType(tblBankAccount)
        Me.CurrentAccount.TargetViewId = Nothing
        Me.CurrentAccount.ToolTip = Nothing
        Me.CurrentAccount.TypeOfView = Nothing
        '
        'SpecialAccount
        '
        Me.SpecialAccount.Caption = "Special Account"
        Me.SpecialAccount.Category = "SpecialAccount"
        Me.SpecialAccount.ConfirmationMessage = Nothing
        Me.SpecialAccount.Id = "SpecialAccount"
        Me.SpecialAccount.ImageName = Nothing
        Me.SpecialAccount.Shortcut = Nothing
        Me.SpecialAccount.Tag = Nothing
        Me.SpecialAccount.TargetObjectsCriteria = "[tblBankSubSpecial] Is Null"
        Me.SpecialAccount.TargetObjectType = GetType(tblBankAccount)
        Me.SpecialAccount.TargetViewId = Nothing
        Me.SpecialAccount.ToolTip = Nothing
        Me.SpecialAccount.TypeOfView = Nothing
        '
        'ChecksUnderCollectionAccount
        '
        Me.ChecksUnderCollectionAccount.Caption = "Checks Under Collection Account"
        Me.ChecksUnderCollectionAccount.Category = "ChecksUnderCollection "
        Me.ChecksUnderCollectionAccount.ConfirmationMessage = Nothing
        Me.ChecksUnderCollectionAccount.Id = "ChecksUnderCollectionAccount"
        Me.ChecksUnderCollectionAccount.ImageName = Nothing
        Me.ChecksUnderCollectionAccount.Shortcut = Nothing
        Me.ChecksUnderCollectionAccount.Tag = Nothing
        Me.ChecksUnderCollectionAccount.TargetObjectsCriteria = "[tblBankSubAccChecksUnderCollection] Is Null"
        Me.ChecksUnderCollectionAccount.TargetObjectType = GetType(tblBankAccount)
        Me.ChecksUnderCollectionAccount.TargetViewId = Nothing
        Me.ChecksUnderCollectionAccount.ToolTip = Nothing
        Me.ChecksUnderCollectionAccount.TypeOfView = Nothing
        '
        'OtherAccount
        '
        Me.OtherAccount.Caption = "Other Account"
        Me.OtherAccount.Category = "OtherAccount"
        Me.OtherAccount.ConfirmationMessage = Nothing
        Me.OtherAccount.Id = "OtherAccount"
        Me.OtherAccount.ImageName = Nothing
        Me.OtherAccount.Shortcut = Nothing
        Me.OtherAccount.Tag = Nothing
        Me.OtherAccount.TargetObjectsCriteria = "[tblBankSubAccOther] Is Null"
        Me.OtherAccount.TargetObjectType = GetType(tblBankAccount)
        Me.OtherAccount.TargetViewId = Nothing
        Me.OtherAccount.ToolTip = Nothing
        Me.OtherAccount.TypeOfView = Nothing
        '
        'DeferredPaymentChecksAccount
        '
        Me.DeferredPaymentChecksAccount.Caption = "Deferred Payment Checks Account"
        Me.DeferredPaymentChecksAccount.Category = "DeferredPaymentCheque"
        Me.DeferredPaymentChecksAccount.ConfirmationMessage = Nothing
        Me.DeferredPaymentChecksAccount.Id = "DeferredPaymentChecksAccount"
        Me.DeferredPaymentChecksAccount.ImageName = Nothing
        Me.DeferredPaymentChecksAccount.Shortcut = Nothing
        Me.DeferredPaymentChecksAccount.Tag = Nothing
        Me.DeferredPaymentChecksAccount.TargetObjectsCriteria = "[tblBankSubAccDeferredPaymentchecks] Is Null"
        Me.DeferredPaymentChecksAccount.TargetObjectType = GetType(tblBankAccount)
        Me.DeferredPaymentChecksAccount.TargetViewId = ""
        Me.DeferredPaymentChecksAccount.ToolTip = Nothing
        Me.DeferredPaymentChecksAccount.TypeOfView = GetType(DevExpress.ExpressApp.View)
    End Sub

    ''' <summary>
    ''' components is Nothing until InitializeComponent runs and creates the actions, so
    ''' registration must come after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        RegisterActions(components)
    End Sub

    ''' <summary>
    ''' CType throws if the current object is not a tblBankAccount. Nothing passes through and
    ''' is skipped below.
    ''' </summary>
    Private Sub CurrentAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles CurrentAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountCurrent As tblBankSubAccCurrent
            ' Creating the sub-account in the same object space as the account lets one
            ' CommitChanges save both the new object and the link.
            AccountCurrent = ObjectSpace.CreateObject(Of tblBankSubAccCurrent)()
            ' Names are the parent name plus a fixed suffix. For example, ForigenName "Main"
            ' gives "Main_Current Account". A Nothing parent name gives just the suffix.
            AccountCurrent.NativeName = name1.NativeName + "_حساب جاري"
            AccountCurrent.ForigenName = name1.ForigenName + "_Current Account"
            ' Linking the new object to the account is what makes the action's criteria false,
            ' so the action disappears for this account afterwards.
            name1.tblBankSubAccCurrent = AccountCurrent
            ' CommitChanges saves every pending change in the object space, including unsaved
            ' edits to the account, not only the new sub-account.
            ObjectSpace.CommitChanges()
        End If
    End Sub


    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for the special sub-account.
    ''' </summary>
    Private Sub SpecialAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles SpecialAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountSpecial As tblBankSubSpecial
            AccountSpecial = ObjectSpace.CreateObject(Of tblBankSubSpecial)()
            AccountSpecial.NativeName = name1.NativeName + "_خاص"
            ' For example, ForigenName "Main" gives "Main_Special".
            AccountSpecial.ForigenName = name1.ForigenName + "_Special"
            name1.tblBankSubSpecial = AccountSpecial
            ObjectSpace.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for checks under collection.
    ''' </summary>
    Private Sub ChecksUnderCollectionAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles ChecksUnderCollectionAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountChecksUnderCollection As tblBankSubAccChecksUnderCollection
            AccountChecksUnderCollection = ObjectSpace.CreateObject(Of tblBankSubAccChecksUnderCollection)()
            AccountChecksUnderCollection.NativeName = name1.NativeName + "_شيكات تحت التحصيل"
            AccountChecksUnderCollection.ForigenName = name1.ForigenName + "_Checks Under Collection"
            ' The property set here is the member that the action's TargetObjectsCriteria tests
            ' for null, so renaming it means the criteria string must change too. The same pairing
            ' holds in every handler.
            name1.tblBankSubAccChecksUnderCollection = AccountChecksUnderCollection
            ObjectSpace.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for deferred payment checks.
    ''' </summary>
    Private Sub DeferredPaymentchecksAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles DeferredPaymentChecksAccount.Execute
        ' The Handles clause binds this handler, not the method name. VB identifiers ignore case,
        ' so the different capitalisation of "checks" has no effect.
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountDeferredPaymentchecks As tblBankSubAccDeferredPaymentchecks
            AccountDeferredPaymentchecks = ObjectSpace.CreateObject(Of tblBankSubAccDeferredPaymentchecks)()
            AccountDeferredPaymentchecks.NativeName = name1.NativeName + "_شيكات مؤجلة"
            AccountDeferredPaymentchecks.ForigenName = name1.ForigenName + "_Deferred Payment checks"
            name1.tblBankSubAccDeferredPaymentchecks = AccountDeferredPaymentchecks
            ObjectSpace.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for deposits. The native and foreign suffixes
    ''' here are not parallel.
    ''' </summary>
    Private Sub DepositsAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles DepositsAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountDeposits As tblBankSubDeposits
            AccountDeposits = ObjectSpace.CreateObject(Of tblBankSubDeposits)()
            AccountDeposits.NativeName = name1.NativeName + "_شيكات مودعة"
            AccountDeposits.ForigenName = name1.ForigenName + "_Deposits Account"
            name1.tblBankSubDeposits = AccountDeposits
            ' If CommitChanges throws, the new sub-account and the link remain as unsaved changes
            ' in the object space.
            ObjectSpace.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for savings.
    ''' </summary>
    Private Sub SavingAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles SavingAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountSaving As tblBankSubAccSaving
            AccountSaving = ObjectSpace.CreateObject(Of tblBankSubAccSaving)()
            AccountSaving.NativeName = name1.NativeName + "_حساب توفير"
            AccountSaving.ForigenName = name1.ForigenName + "_Saving Account"
            name1.tblBankSubAccSaving = AccountSaving
            ObjectSpace.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as CurrentAccount_Execute, for other accounts.
    ''' </summary>
    Private Sub OtherAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs) Handles OtherAccount.Execute
        Dim name1 As tblBankAccount
        name1 = CType(View.CurrentObject, tblBankAccount)
        If Not name1 Is Nothing Then
            Dim AccountOther As tblBankSubAccOther
            AccountOther = ObjectSpace.CreateObject(Of tblBankSubAccOther)()
            AccountOther.NativeName = name1.NativeName + "_أخرى"
            AccountOther.ForigenName = name1.ForigenName + "_Other Account"
            name1.tblBankSubAccOther = AccountOther
            ObjectSpace.CommitChanges()
        End If
    End Sub
    Private Sub ExpensesAccount_Execute(sender As Object, e As SimpleActionExecuteEventArgs)

    End Sub
End Class
