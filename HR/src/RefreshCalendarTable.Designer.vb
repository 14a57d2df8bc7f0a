<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RefreshCalendarTable
    Inherits DevExpress.ExpressApp.ViewController

    'System.ComponentModel.Container overrides Dispose to dispose the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        Me.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer  
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.RefreshCalenderTableBtn = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'RefreshCalenderTableBtn
        '
        Me.RefreshCalenderTableBtn.Caption = "Reset Calender Table"
        Me.RefreshCalenderTableBtn.Category = "RefreshCalenderTableBtn"
        Me.RefreshCalenderTableBtn.ConfirmationMessage = "Are you sure !?"
        Me.RefreshCalenderTableBtn.Id = "RefreshCalenderTableBtn"
        Me.RefreshCalenderTableBtn.ImageName = "Action_Reload"
        Me.RefreshCalenderTableBtn.Shortcut = Nothing
        Me.RefreshCalenderTableBtn.Tag = Nothing
        Me.RefreshCalenderTableBtn.TargetObjectsCriteria = "HaveCal = False"
        Me.RefreshCalenderTableBtn.TargetObjectType = GetType(WorkingTable)
        Me.RefreshCalenderTableBtn.TargetViewId = ""
        Me.RefreshCalenderTableBtn.ToolTip = Nothing
        Me.RefreshCalenderTableBtn.TypeOfView = GetType(DevExpress.ExpressApp.View)

    End Sub
    Friend WithEvents RefreshCalenderTableBtn As DevExpress.ExpressApp.Actions.SimpleAction

End Class
