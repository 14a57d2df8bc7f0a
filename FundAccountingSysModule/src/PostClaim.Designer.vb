Partial Class PostClaim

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

    Friend WithEvents Post As DevExpress.ExpressApp.Actions.SimpleAction
    ''' <summary>
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Post = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'Post
        '
        Me.Post.Caption = "Post Claim"
        Me.Post.ConfirmationMessage = Nothing
        Me.Post.Id = "PostClaim"
        Me.Post.TargetObjectType = GetType(FundAccountingSys.[Module].Claim)
        Me.Post.TargetViewNesting = DevExpress.ExpressApp.Nesting.Root
        Me.Post.TargetViewType = DevExpress.ExpressApp.ViewType.DetailView
        Me.Post.ToolTip = Nothing
        Me.Post.TypeOfView = GetType(DevExpress.ExpressApp.DetailView)

    End Sub

End Class
