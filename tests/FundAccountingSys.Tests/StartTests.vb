Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.Xpo
Imports DevExpress.Xpo.DB
Imports FundAccountingSys.Win
Imports Xunit

''' <summary>The program's start: first on an empty catalog, then logons, as Sub Main runs it.</summary>
Public Class StartTests
    Private ReadOnly catalog As String = "Start" & Guid.NewGuid().ToString("N")
    Private lastError As String

    Private Function StartAs(ByVal user As String, ByVal password As String) As FundAccountingSysWindowsFormsApplication
        Dim app As FundAccountingSysWindowsFormsApplication = FundAccountingSysWindowsFormsApplication.CreateApplication()
        app.LogonDialog = Function(parameters, errorText)
                              lastError = errorText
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

    <Fact>
    Public Sub FirstStartBuildsTheDatabaseAndEndsThenOnlyTheRightPasswordOpensTheMainWindow()
        Dim first As FundAccountingSysWindowsFormsApplication = StartAs("tester", "pw")
        Assert.False(first.IsLoggedOn)

        ' The data of an installed database: a user and the general settings row.
        Dim uow As New UnitOfWork(XpoDefault.GetDataLayer(UpdaterConnectionString.ConnectionStr, AutoCreateOption.None))
        Dim user As New SecuritySystemUser(uow) With {.UserName = "tester"}
        user.SetPassword("pw")
        Dim settings As New HR.GeneralSetting(uow) With {.SerialNo = 1}
        uow.CommitChanges()

        Dim refused As FundAccountingSysWindowsFormsApplication = StartAs("tester", "wrong")
        Assert.False(refused.IsLoggedOn)
        Assert.StartsWith("Login failed for 'tester'", lastError)

        Dim app As FundAccountingSysWindowsFormsApplication = StartAs("tester", "pw")
        Assert.True(app.IsLoggedOn)
        Assert.NotNull(app.MainForm)
        Dim groups = app.MainWindow.GetController(Of ShowNavigationItemController)().ShowNavigationItemAction.Items.Select(Function(i) i.Id).ToList()
        For Each part As String In {"FundAccountingSys", "HR", "RMISSystem", "BudgetingSystem", "Store", "Assets", "Billing"}
            Assert.Contains(part, groups)
        Next
        app.Exit()
    End Sub
End Class
