Partial Class PostTransportDocsToSalesInvoice
    ''' <summary> 
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    ''' <summary> 
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Component Designer generated code"

    ''' <summary> 
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CreateSalesInvoices = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.CreateObligationVouchers = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'CreateSalesInvoices
        '
        Me.CreateSalesInvoices.Caption = "Create Sales Invoices"
        Me.CreateSalesInvoices.Category = "View"
        Me.CreateSalesInvoices.ConfirmationMessage = Nothing
        Me.CreateSalesInvoices.Id = "CreateSalesInvoices"
        Me.CreateSalesInvoices.TargetObjectType = GetType(TransportVoucherH)
        Me.CreateSalesInvoices.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.CreateSalesInvoices.TargetViewType = DevExpress.ExpressApp.ViewType.ListView
        Me.CreateSalesInvoices.ToolTip = Nothing
        Me.CreateSalesInvoices.TypeOfView = GetType(DevExpress.ExpressApp.ListView)
        '
        'CreateObligationVouchers
        '
        Me.CreateObligationVouchers.Caption = "Create Obligation Vouchers"
        Me.CreateObligationVouchers.ConfirmationMessage = Nothing
        Me.CreateObligationVouchers.Id = "CreateObligationVouchers"
        Me.CreateObligationVouchers.TargetObjectType = GetType(TransportVoucherH)
        Me.CreateObligationVouchers.ToolTip = Nothing

    End Sub

#End Region

    Friend WithEvents CreateSalesInvoices As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents CreateObligationVouchers As DevExpress.ExpressApp.Actions.SimpleAction
End Class
