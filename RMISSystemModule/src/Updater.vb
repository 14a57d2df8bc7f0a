Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Data.Filtering

''' <summary>
''' Module updater for the revenue module: each time the database is updated it runs the
''' procedure and view scripts of scripts\RMIS, which every new catalog needs.
''' </summary>
Public Class Updater
    Inherits ModuleUpdater

    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    ''' <summary>
    ''' Each file holds one rerunnable CREATE OR ALTER statement; a failing file does not stop the
    ''' others.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        For Each script As String In System.IO.Directory.GetFiles(System.IO.Path.Combine("scripts", "RMIS"), "*.sql")
            ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(script), True)
        Next
        CreateReport("RV238")
    End Sub
    ''' <summary>
    ''' Stores the layout of the embedded resource "RMISSystem.Module.&lt;reportName&gt;.repx" under that
    ''' name, when no report of that name is stored yet (RV238: the receipt voucher print after an
    ''' out-patient invoice is saved, ObjectSaved_ViewController.OutPatientInvoiceAndRequestSaved.vb).
    ''' </summary>
    Private Sub CreateReport(ByVal reportName As String)
        If ObjectSpace.FindObject(Of RMISReports)(New BinaryOperator("Name", reportName)) IsNot Nothing Then Return
        Dim report As RMISReports = ObjectSpace.CreateObject(Of RMISReports)()
        Dim xafReport As New XafReport With {.ObjectSpace = ObjectSpace}
        xafReport.LoadLayout(Me.GetType().Assembly.GetManifestResourceStream("RMISSystem.Module." & reportName & ".repx"))
        xafReport.ReportName = reportName
        report.SaveReport(xafReport)
        report.Save()
    End Sub
End Class
