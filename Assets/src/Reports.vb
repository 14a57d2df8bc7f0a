Partial Public Class Reports
    Inherits DevExpress.ExpressApp.ViewController 'Inherit from a specific controller if needed: Updating.ObjectViewController or Editors.ObjectPropertyEditorController etc.
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Target required Views (via the TargetXXX properties) and create their Actions.
        RegisterActions(components)
    End Sub
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnViewControlsCreated()
        MyBase.OnViewControlsCreated()
        ' Access and customize the target View control.
    End Sub
    Protected Overrides Sub OnDeactivated()
        ' Unsubscribe from previously subscribed events and release other references and resources.
        MyBase.OnDeactivated()
    End Sub

    ''' <summary>
    ''' Only the choice item whose Data is 1 opens the asset budget report; other items do nothing.
    ''' </summary>
    Private Sub AssetsFundReport_Execute(sender As Object, e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs) Handles AssetsFundReport.Execute
        If e.SelectedChoiceActionItem.Data = 1 Then
            Dim Report As New AssetsDetailFundRep
            Dim PTool As DevExpress.XtraPrinting.PrintTool =
        New DevExpress.XtraReports.UI.ReportPrintTool(Report)
            ' The preview is shown first, and the print command then runs against the same
            ' report's printing system.
            PTool.ShowPreview()
            Report.PrintingSystem.ExecCommand(DevExpress.XtraPrinting.PrintingSystemCommand.Print, New Object(0) {True})
        End If

    End Sub
End Class
