Partial Class PopUp_ViewController
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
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

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ShowCheque = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'ShowCheque
        '
        Me.ShowCheque.Caption = "Show Cheque"
        Me.ShowCheque.Category = "ChequesList"
        Me.ShowCheque.ConfirmationMessage = Nothing
        Me.ShowCheque.Id = "ShowCheque"
        Me.ShowCheque.ImageName = Nothing
        Me.ShowCheque.Shortcut = "F9"
        Me.ShowCheque.Tag = Nothing
        Me.ShowCheque.TargetObjectsCriteria = Nothing
        Me.ShowCheque.TargetViewId = "tblBankVoucherH_DetailView"
        Me.ShowCheque.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.ShowCheque.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.ShowCheque.ToolTip = Nothing
        Me.ShowCheque.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub

    Friend WithEvents ShowCheque As DevExpress.ExpressApp.Actions.SimpleAction

#End Region

End Class
