Partial Class ExportDataController
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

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

    Friend WithEvents BrowseFolderForClockData As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ExportClockDataFile As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents ExportTimeAttendanceDataFile As DevExpress.ExpressApp.Actions.SimpleAction
    Friend WithEvents BrowseFolderForTimeAttendace As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents DefaultFormulaForClockData As DevExpress.ExpressApp.Actions.SimpleAction

    Friend WithEvents DefaultFormulaForTimeAttendace As DevExpress.ExpressApp.Actions.SimpleAction

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", _
                                                     "CA1811:AvoidUncalledPrivateCode")> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BrowseFolderForClockData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ExportClockDataFile = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.ExportTimeAttendanceDataFile = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.BrowseFolderForTimeAttendace = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DefaultFormulaForClockData = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        Me.DefaultFormulaForTimeAttendace = New DevExpress.ExpressApp.Actions.SimpleAction(Me.components)
        '
        'BrowseFolderForClockData
        '
        Me.BrowseFolderForClockData.Caption = "Browse Folder"
        Me.BrowseFolderForClockData.Category = "BrowseFolderForClockData"
        Me.BrowseFolderForClockData.ConfirmationMessage = Nothing
        Me.BrowseFolderForClockData.Id = "BrowseFolderForClockData"
        Me.BrowseFolderForClockData.ImageName = Nothing
        Me.BrowseFolderForClockData.Shortcut = Nothing
        Me.BrowseFolderForClockData.Tag = Nothing
        Me.BrowseFolderForClockData.TargetObjectsCriteria = Nothing
        Me.BrowseFolderForClockData.TargetObjectType = GetType(ExportClockData)
        Me.BrowseFolderForClockData.TargetViewId = Nothing
        Me.BrowseFolderForClockData.ToolTip = Nothing
        Me.BrowseFolderForClockData.TypeOfView = Nothing
        '
        'ExportClockDataFile
        '
        Me.ExportClockDataFile.Caption = "Export File"
        Me.ExportClockDataFile.Category = "ExportClockDataFile"
        Me.ExportClockDataFile.ConfirmationMessage = Nothing
        Me.ExportClockDataFile.Id = "ExportClockDataFile"
        Me.ExportClockDataFile.ImageName = Nothing
        Me.ExportClockDataFile.Shortcut = Nothing
        Me.ExportClockDataFile.Tag = Nothing
        Me.ExportClockDataFile.TargetObjectsCriteria = Nothing
        Me.ExportClockDataFile.TargetObjectType = GetType(ExportClockData)
        Me.ExportClockDataFile.TargetViewId = Nothing
        Me.ExportClockDataFile.ToolTip = Nothing
        Me.ExportClockDataFile.TypeOfView = Nothing
        '
        'ExportTimeAttendanceDataFile
        '
        Me.ExportTimeAttendanceDataFile.Caption = "Export File"
        Me.ExportTimeAttendanceDataFile.Category = "ExportTimeAttendanceDataFile"
        Me.ExportTimeAttendanceDataFile.ConfirmationMessage = Nothing
        Me.ExportTimeAttendanceDataFile.Id = "ExportTimeAttendanceDataFile"
        Me.ExportTimeAttendanceDataFile.ImageName = Nothing
        Me.ExportTimeAttendanceDataFile.Shortcut = Nothing
        Me.ExportTimeAttendanceDataFile.Tag = Nothing
        Me.ExportTimeAttendanceDataFile.TargetObjectsCriteria = Nothing
        Me.ExportTimeAttendanceDataFile.TargetObjectType = GetType(ExportTimeAttendanceData)
        Me.ExportTimeAttendanceDataFile.TargetViewId = Nothing
        Me.ExportTimeAttendanceDataFile.ToolTip = Nothing
        Me.ExportTimeAttendanceDataFile.TypeOfView = Nothing
        '
        'BrowseFolderForTimeAttendace
        '
        Me.BrowseFolderForTimeAttendace.Caption = "Browse Folder"
        Me.BrowseFolderForTimeAttendace.Category = "BrowseFolderForTimeAttendace"
        Me.BrowseFolderForTimeAttendace.ConfirmationMessage = Nothing
        Me.BrowseFolderForTimeAttendace.Id = "BrowseFolderForTimeAttendace"
        Me.BrowseFolderForTimeAttendace.ImageName = Nothing
        Me.BrowseFolderForTimeAttendace.Shortcut = Nothing
        Me.BrowseFolderForTimeAttendace.Tag = Nothing
        Me.BrowseFolderForTimeAttendace.TargetObjectsCriteria = Nothing
        Me.BrowseFolderForTimeAttendace.TargetObjectType = GetType(ExportTimeAttendanceData)
        Me.BrowseFolderForTimeAttendace.TargetViewId = Nothing
        Me.BrowseFolderForTimeAttendace.ToolTip = Nothing
        Me.BrowseFolderForTimeAttendace.TypeOfView = Nothing
        '
        'DefaultFormulaForClockData
        '
        Me.DefaultFormulaForClockData.Caption = "Default Formula"
        Me.DefaultFormulaForClockData.Category = "DefaultFormulaForClockData"
        Me.DefaultFormulaForClockData.ConfirmationMessage = Nothing
        Me.DefaultFormulaForClockData.Id = "DefaultFormulaForClockData"
        Me.DefaultFormulaForClockData.ImageName = Nothing
        Me.DefaultFormulaForClockData.Shortcut = Nothing
        Me.DefaultFormulaForClockData.Tag = Nothing
        Me.DefaultFormulaForClockData.TargetObjectsCriteria = Nothing
        Me.DefaultFormulaForClockData.TargetObjectType = GetType(ExportClockData)
        Me.DefaultFormulaForClockData.TargetViewId = Nothing
        Me.DefaultFormulaForClockData.ToolTip = Nothing
        Me.DefaultFormulaForClockData.TypeOfView = Nothing
        '
        'DefaultFormulaForTimeAttendace
        '
        Me.DefaultFormulaForTimeAttendace.Caption = "Default Formula"
        Me.DefaultFormulaForTimeAttendace.Category = "DefaultFormulaForTimeAttendace"
        Me.DefaultFormulaForTimeAttendace.ConfirmationMessage = Nothing
        Me.DefaultFormulaForTimeAttendace.Id = "DefaultFormulaForTimeAttendace"
        Me.DefaultFormulaForTimeAttendace.ImageName = Nothing
        Me.DefaultFormulaForTimeAttendace.Shortcut = Nothing
        Me.DefaultFormulaForTimeAttendace.Tag = Nothing
        Me.DefaultFormulaForTimeAttendace.TargetObjectsCriteria = Nothing
        Me.DefaultFormulaForTimeAttendace.TargetObjectType = GetType(ExportTimeAttendanceData)
        Me.DefaultFormulaForTimeAttendace.TargetViewId = Nothing
        Me.DefaultFormulaForTimeAttendace.ToolTip = Nothing
        Me.DefaultFormulaForTimeAttendace.TypeOfView = Nothing

    End Sub

End Class
