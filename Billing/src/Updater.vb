Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.ExpressApp.Reports
Imports System.Reflection
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp.Security.Strategy
Public Class Updater
    Inherits ModuleUpdater

    Public Sub New(ByVal objectSpace As IObjectSpace, ByVal currentDBVersion As Version)
        MyBase.New(objectSpace, currentDBVersion)
    End Sub
    ''' <summary>
    ''' Stores the layouts of the reports that REPORTS_ACTIONS_ViewController finds by Name and
    ''' previews (the ReportsV2 one, CAccounts, is not among them). They are only in the object
    ''' space until the caller commits it.
    ''' </summary>
    Public Overrides Sub UpdateDatabaseAfterUpdateSchema()
        MyBase.UpdateDatabaseAfterUpdateSchema()
        UpdateBillingScripts()
        CreateReport("BILLS_REPORT")
        CreateReport("Readings")
        CreateReport("RVC2")
        CreateReport("CustomerAgreements")
        CreateReport("CustomerDebts")
        CreateReport("AccountsTest")
        CreateReport("CustomerDebits-Details")
        CreateReport("CreditNoteReport")
        CreateReport("DebitNoteReport")
        CreateReport("Request_Report")
        CreateReport("FundTransaction1")
        CreateReport("InvoiceReport")
        CreateReport("تقرير مطالبات - فاتورة")
        CreateReport("تقرير مطالبات - إيراد 1")
        CreateReport("تقرير مطالبات - إيراد 2")
    End Sub
    ''' <summary>
    ''' Runs the part's SQL objects (its procedures and the AREANAME view), one rerunnable file
    ''' each, on every new or updated database. The folder path is relative, like the Assets
    ''' scripts, so it resolves against the process's current directory.
    ''' </summary>
    Private Sub UpdateBillingScripts()
        Try
            For Each script As String In IO.Directory.GetFiles(IO.Path.Combine("scripts", "Billing"), "*.sql")
                ExecuteNonQueryCommand(My.Computer.FileSystem.ReadAllText(script), True)
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Always loads the layout from the embedded resource "Billing.&lt;reportName&gt;.repx", so a
    ''' stored report with this Name is overwritten each time; a record is created only when none
    ''' exists.
    ''' </summary>
    Private Sub CreateReport(ByVal reportName As String)
        Dim report As BILLING_REPORTS = ObjectSpace.FindObject(Of BILLING_REPORTS)(New BinaryOperator("Name", reportName))
        If report Is Nothing Then
            report = ObjectSpace.CreateObject(Of BILLING_REPORTS)()

            Using xafReport As New XafReport
                xafReport.ObjectSpace = ObjectSpace
                Using layout As System.IO.Stream = Me.[GetType]().Assembly.GetManifestResourceStream("Billing." & reportName & ".repx")
                    xafReport.LoadLayout(layout)
                End Using

                ' The name is set only on a new record; the existing one was found by this same name.
                xafReport.ReportName = reportName

                report.SaveReport(xafReport)
            End Using
            report.Save()
        Else

            Using xafReport2 As New XafReport
                xafReport2.ObjectSpace = ObjectSpace
                Using layout As System.IO.Stream = Me.[GetType]().Assembly.GetManifestResourceStream("Billing." & reportName & ".repx")
                    xafReport2.LoadLayout(layout)
                End Using
                report.SaveReport(xafReport2)
            End Using
            report.Save()
        End If
    End Sub

End Class
