' Drive the Windows application's start from an empty catalog to working logons. StartAs builds
' the application and answers its logon dialog with the given user, password and this class's
' catalog name, recording any error text. RunNewCatalogScript then fills that catalog by running
' an external tool through dotnet. The order matters: the first start is expected to fail before
' the script runs, and logons only succeed afterwards.
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.SystemModule
Imports FundAccountingSys.Win
Imports System.IO
Imports Xunit

''' <summary>The program's start as README gives it: a new catalog, the stand-in's new catalog script, then logons.</summary>
Public Class StartTests
    ''' <summary>
    ''' A unique catalog name per test instance keeps runs from sharing a database.
    ''' </summary>
    Private ReadOnly catalog As String = "Start" & Guid.NewGuid().ToString("N")
    Private lastError As String

    Private Function StartAs(ByVal user As String, ByVal password As String) As FundAccountingSysWindowsFormsApplication
        Dim app As FundAccountingSysWindowsFormsApplication = FundAccountingSysWindowsFormsApplication.CreateApplication()
        app.LogonDialog = Function(parameters, errorText)
                              lastError = errorText
                              ' The dialog answers False whenever error text is present, which is
                              ' how the refused logon below ends with IsLoggedOn false.
                              If errorText IsNot Nothing Then Return False
                              Dim logon As ChangeDatabaseStandardAuthenticationLogonParameters = CType(parameters, ChangeDatabaseStandardAuthenticationLogonParameters)
                              logon.UserName = user
                              logon.Password = password
                              logon.DatabaseName = catalog
                              Return True
                          End Function
        app.Setup()
        app.Start()
        Return app
    End Function

    ''' <summary>README's step: dotnet stubs/SqlServer/bin/Debug/SqlServer.dll --run DATA CATALOG stubs/SqlServer/NewCatalog.sql (.ci/run names DATA).</summary>
    Private Function RunNewCatalogScript() As Integer
        ' Four levels up from the test binaries' folder is taken as the repository root.
        Dim root As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", ".."))
        Dim data As String = Environment.GetEnvironmentVariable("SQLSTANDIN_DATA")
        ' The SQLSTANDIN_DATA variable overrides the data folder; an empty or unset value falls
        ' back to root/data.
        If String.IsNullOrEmpty(data) Then data = Path.Combine(root, "data")
        Dim run As New ProcessStartInfo("dotnet", String.Format("""{0}"" --run ""{1}"" {2} ""{3}""", Path.Combine(root, "stubs", "SqlServer", "bin", "Debug", "SqlServer.dll"), data, catalog, TestDatabase.NewCatalogScript())) With {.UseShellExecute = False}
        Using p As Process = Process.Start(run)
            p.WaitForExit()
            Return p.ExitCode
        End Using
    End Function

    <Fact>
    Public Sub FirstStartBuildsTheCatalogTheScriptGivesItsRowsThenItsUsersReachTheMainWindow()
        Dim first As FundAccountingSysWindowsFormsApplication = StartAs("Admin", "pw")
        Assert.False(first.IsLoggedOn)

        Assert.Equal(0, RunNewCatalogScript())

        Dim refused As FundAccountingSysWindowsFormsApplication = StartAs("clerk", "wrong")
        Assert.False(refused.IsLoggedOn)
        ' lastError holds the text passed to the dialog on the failed attempt.
        Assert.StartsWith("Login failed for 'clerk'", lastError)

        For Each user As String In {"Admin", "clerk", "director"}
            Dim app As FundAccountingSysWindowsFormsApplication = StartAs(user, "pw")
            Assert.True(app.IsLoggedOn)
            Assert.NotNull(app.MainForm)
            Dim groups = app.MainWindow.GetController(Of ShowNavigationItemController)().ShowNavigationItemAction.Items.Select(Function(i) i.Id).ToList()
            For Each part As String In {"FundAccountingSys", "HR", "RMISSystem", "BudgetingSystem", "Store", "Assets", "Billing"}
                Assert.Contains(part, groups)
            Next
            app.Exit()
        Next
    End Sub
End Class
