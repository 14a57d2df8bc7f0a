Partial Class EmployeeFundsController

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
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
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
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
        Me.components = New System.ComponentModel.Container()
        Me.AddFundForAllEmployee = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.StopFundForAllEmployee = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'AddFundForAllEmployee
        '
        Me.AddFundForAllEmployee.Caption = "Add Fund For All Employee"
        Me.AddFundForAllEmployee.Category = "AddFundForAllEmployee"
        Me.AddFundForAllEmployee.ConfirmationMessage = Nothing
        Me.AddFundForAllEmployee.Id = "AddFundForAllEmployee"
        Me.AddFundForAllEmployee.TargetObjectType = GetType(HR.EmployeeFundH)
        Me.AddFundForAllEmployee.ToolTip = Nothing
        '
        'StopFundForAllEmployee
        '
        Me.StopFundForAllEmployee.Caption = "Stop Fund For All Employee"
        Me.StopFundForAllEmployee.Category = "StopFundForAllEmployee"
        Me.StopFundForAllEmployee.ConfirmationMessage = Nothing
        Me.StopFundForAllEmployee.Id = "StopFundForAllEmployee"
        Me.StopFundForAllEmployee.TargetObjectType = GetType(HR.EmployeeFundH)
        Me.StopFundForAllEmployee.ToolTip = Nothing

    End Sub

#End Region

    Friend WithEvents AddFundForAllEmployee As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents StopFundForAllEmployee As DevExpress.ExpressApp.Actions.SimpleAction

End Class
