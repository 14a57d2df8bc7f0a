Partial Class AllocationJournalController

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents CreateObligationVoucher As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CalculateAllocation As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CreateObligationVoucher = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CalculateAllocation = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'CreateObligationVoucher
        '
        Me.CreateObligationVoucher.Caption = "Create Obligation Voucher"
        Me.CreateObligationVoucher.Category = "View"
        Me.CreateObligationVoucher.ConfirmationMessage = "Create Obligation Voucher?"
        Me.CreateObligationVoucher.Id = "CreateObligationVoucher"
        Me.CreateObligationVoucher.ImageName = Nothing
        Me.CreateObligationVoucher.Shortcut = Nothing
        Me.CreateObligationVoucher.Tag = Nothing
        Me.CreateObligationVoucher.TargetObjectsCriteria = "ObligationCreated =False"
        Me.CreateObligationVoucher.TargetObjectType = GetType(FundAccountingSys.[Module].AllocationJournal)
        Me.CreateObligationVoucher.TargetViewId = Nothing
        Me.CreateObligationVoucher.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.CreateObligationVoucher.ToolTip = Nothing
        Me.CreateObligationVoucher.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)
        '
        'CalculateAllocation
        '
        Me.CalculateAllocation.Caption = "Calculate Allocation"
        Me.CalculateAllocation.Category = "View"
        Me.CalculateAllocation.ConfirmationMessage = Nothing
        Me.CalculateAllocation.Id = "CalculateAllocation"
        Me.CalculateAllocation.ImageName = Nothing
        Me.CalculateAllocation.Shortcut = Nothing
        Me.CalculateAllocation.Tag = Nothing
        Me.CalculateAllocation.TargetObjectsCriteria = "ObligationCreated =False"
        Me.CalculateAllocation.TargetObjectType = GetType(FundAccountingSys.[Module].AllocationJournal)
        Me.CalculateAllocation.TargetViewId = Nothing
        Me.CalculateAllocation.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.CalculateAllocation.ToolTip = Nothing
        Me.CalculateAllocation.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub

End Class
