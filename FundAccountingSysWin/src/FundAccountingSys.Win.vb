' Builds and configures the desktop application: it registers the framework, reporting, charting
' and business modules, wires security with a secured object space provider, and manages logon,
' logoff and startup. `CreateApplication` is the entry point. It constructs the instance, whose
' constructor shows a splash image, runs staged progress loops and then runs designer setup. It
' then swaps in a change-database authentication and applies any configured connection string.
' During logon, the chosen database name is pushed into the connection, and a default font is read
' from or written to the exe configuration. Logoff points the provider at an in-memory store until
' the next logon. `OnInitialized` hides the splash screen that the constructor showed.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.ClientServer
Imports DevExpress.Persistent.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSplashScreen
Imports FundAccountingSys.Module
Imports DevExpress.Utils
Imports System.Threading

''' <summary>
''' Implements the factory interface so module code can obtain a fresh, fully configured application
''' through `CreateApplication`.
''' </summary>
Public Class FundAccountingSysWindowsFormsApplication
    Inherits WinApplication
    Implements FundAccountingSys.Module.Win.IApplicationFactory

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Core framework modules plus this solution's platform-independent and Windows-specific
    ''' modules; all four are registered in `InitializeComponent`.
    ''' </summary>
    Private module1 As DevExpress.ExpressApp.SystemModule.SystemModule
    Private module2 As DevExpress.ExpressApp.Win.SystemModule.SystemWindowsFormsModule
    Private module3 As FundAccountingSys.Module.FundAccountingSysModule
    Private module4 As FundAccountingSys.Module.Win.FundAccountingSysWindowsFormsModule
    ''' <summary>
    ''' Designer default connection to a local SQL Express catalog with integrated security and
    ''' pooling off; `CreateApplication` overrides it when the config defines a `ConnectionString`
    ''' entry.
    ''' </summary>
    Private sqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents ValidationModule1 As DevExpress.ExpressApp.Validation.ValidationModule
    Friend WithEvents ValidationWindowsFormsModule1 As DevExpress.ExpressApp.Validation.Win.ValidationWindowsFormsModule
    Friend WithEvents SecurityModule1 As DevExpress.ExpressApp.Security.SecurityModule
    Friend WithEvents SecurityStrategyComplex1 As DevExpress.ExpressApp.Security.SecurityStrategyComplex
    Friend WithEvents ViewVariantsModule1 As DevExpress.ExpressApp.ViewVariantsModule.ViewVariantsModule
    Friend WithEvents ConditionalAppearanceModule1 As DevExpress.ExpressApp.ConditionalAppearance.ConditionalAppearanceModule
    Friend WithEvents BusinessClassLibraryCustomizationModule1 As DevExpress.ExpressApp.Objects.BusinessClassLibraryCustomizationModule
    Friend WithEvents ReportsModule1 As DevExpress.ExpressApp.Reports.ReportsModule
    Friend WithEvents ReportsWindowsFormsModule1 As DevExpress.ExpressApp.Reports.Win.ReportsWindowsFormsModule
    Friend WithEvents TreeListEditorsModuleBase1 As DevExpress.ExpressApp.TreeListEditors.TreeListEditorsModuleBase
    Friend WithEvents TreeListEditorsWindowsFormsModule1 As DevExpress.ExpressApp.TreeListEditors.Win.TreeListEditorsWindowsFormsModule
    Friend WithEvents HtmlPropertyEditorWindowsFormsModule1 As DevExpress.ExpressApp.HtmlPropertyEditor.Win.HtmlPropertyEditorWindowsFormsModule
    Friend WithEvents CloneObjectModule1 As DevExpress.ExpressApp.CloneObject.CloneObjectModule
    Friend WithEvents AuthenticationStandard1 As DevExpress.ExpressApp.Security.AuthenticationStandard
    Friend WithEvents ScriptRecorderModuleBase1 As DevExpress.ExpressApp.ScriptRecorder.ScriptRecorderModuleBase
    Friend WithEvents ScriptRecorderWindowsFormsModule1 As DevExpress.ExpressApp.ScriptRecorder.Win.ScriptRecorderWindowsFormsModule
    Friend WithEvents KpiModule1 As DevExpress.ExpressApp.Kpi.KpiModule
    Friend WithEvents PivotChartModuleBase1 As DevExpress.ExpressApp.PivotChart.PivotChartModuleBase
    Friend WithEvents PivotChartWindowsFormsModule1 As DevExpress.ExpressApp.PivotChart.Win.PivotChartWindowsFormsModule
    Friend WithEvents SchedulerModuleBase1 As DevExpress.ExpressApp.Scheduler.SchedulerModuleBase
    Friend WithEvents SchedulerWindowsFormsModule1 As DevExpress.ExpressApp.Scheduler.Win.SchedulerWindowsFormsModule
    Friend WithEvents ChartModule1 As DevExpress.ExpressApp.Chart.ChartModule
    Friend WithEvents ChartWindowsFormsModule1 As DevExpress.ExpressApp.Chart.Win.ChartWindowsFormsModule
    Friend WithEvents FileAttachmentsWindowsFormsModule1 As DevExpress.ExpressApp.FileAttachments.Win.FileAttachmentsWindowsFormsModule
    Friend WithEvents PivotGridModule1 As DevExpress.ExpressApp.PivotGrid.PivotGridModule
    Friend WithEvents PivotGridWindowsFormsModule1 As DevExpress.ExpressApp.PivotGrid.Win.PivotGridWindowsFormsModule
    Friend WithEvents BudgetingSystemModule1 As BudgetingSystem.BudgetingSystemModule
    Friend WithEvents HrModule1 As HR.HRModule
    Friend WithEvents StoreModule1 As Store.StoreModule
    Friend WithEvents AssetsModule1 As Assets.AssetsModule
    Friend WithEvents RmisSystemModule1 As RMISSystem.Module.RMISSystemModule
    Friend WithEvents BillingModule1 As Billing.BillingModule
    Friend WithEvents ReportsModuleV21 As DevExpress.ExpressApp.ReportsV2.ReportsModuleV2
    Friend WithEvents ReportsWindowsFormsModuleV21 As DevExpress.ExpressApp.ReportsV2.Win.ReportsWindowsFormsModuleV2

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Windows Forms designer support - do not change
    ''' the contents of this method with the code editor.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.module1 = New DevExpress.ExpressApp.SystemModule.SystemModule()
        Me.module2 = New DevExpress.ExpressApp.Win.SystemModule.SystemWindowsFormsModule()
        Me.sqlConnection1 = New System.Data.SqlClient.SqlConnection()
        Me.ValidationModule1 = New DevExpress.ExpressApp.Validation.ValidationModule()
        Me.ValidationWindowsFormsModule1 = New DevExpress.ExpressApp.Validation.Win.ValidationWindowsFormsModule()
        Me.SecurityModule1 = New DevExpress.ExpressApp.Security.SecurityModule()
        Me.SecurityStrategyComplex1 = New DevExpress.ExpressApp.Security.SecurityStrategyComplex()
        Me.AuthenticationStandard1 = New DevExpress.ExpressApp.Security.AuthenticationStandard()
        Me.ViewVariantsModule1 = New DevExpress.ExpressApp.ViewVariantsModule.ViewVariantsModule()
        Me.ConditionalAppearanceModule1 = New DevExpress.ExpressApp.ConditionalAppearance.ConditionalAppearanceModule()
        Me.BusinessClassLibraryCustomizationModule1 = New DevExpress.ExpressApp.Objects.BusinessClassLibraryCustomizationModule()
        Me.ReportsModule1 = New DevExpress.ExpressApp.Reports.ReportsModule()
        Me.ReportsWindowsFormsModule1 = New DevExpress.ExpressApp.Reports.Win.ReportsWindowsFormsModule()
        Me.TreeListEditorsModuleBase1 = New DevExpress.ExpressApp.TreeListEditors.TreeListEditorsModuleBase()
        Me.TreeListEditorsWindowsFormsModule1 = New DevExpress.ExpressApp.TreeListEditors.Win.TreeListEditorsWindowsFormsModule()
        Me.module3 = New FundAccountingSys.Module.FundAccountingSysModule()
        Me.module4 = New FundAccountingSys.Module.Win.FundAccountingSysWindowsFormsModule()
        Me.HtmlPropertyEditorWindowsFormsModule1 = New DevExpress.ExpressApp.HtmlPropertyEditor.Win.HtmlPropertyEditorWindowsFormsModule()
        Me.CloneObjectModule1 = New DevExpress.ExpressApp.CloneObject.CloneObjectModule()
        Me.ScriptRecorderModuleBase1 = New DevExpress.ExpressApp.ScriptRecorder.ScriptRecorderModuleBase()
        Me.ScriptRecorderWindowsFormsModule1 = New DevExpress.ExpressApp.ScriptRecorder.Win.ScriptRecorderWindowsFormsModule()
        Me.KpiModule1 = New DevExpress.ExpressApp.Kpi.KpiModule()
        Me.PivotChartModuleBase1 = New DevExpress.ExpressApp.PivotChart.PivotChartModuleBase()
        Me.PivotChartWindowsFormsModule1 = New DevExpress.ExpressApp.PivotChart.Win.PivotChartWindowsFormsModule()
        Me.SchedulerModuleBase1 = New DevExpress.ExpressApp.Scheduler.SchedulerModuleBase()
        Me.SchedulerWindowsFormsModule1 = New DevExpress.ExpressApp.Scheduler.Win.SchedulerWindowsFormsModule()
        Me.ChartModule1 = New DevExpress.ExpressApp.Chart.ChartModule()
        Me.ChartWindowsFormsModule1 = New DevExpress.ExpressApp.Chart.Win.ChartWindowsFormsModule()
        Me.FileAttachmentsWindowsFormsModule1 = New DevExpress.ExpressApp.FileAttachments.Win.FileAttachmentsWindowsFormsModule()
        Me.PivotGridModule1 = New DevExpress.ExpressApp.PivotGrid.PivotGridModule()
        Me.PivotGridWindowsFormsModule1 = New DevExpress.ExpressApp.PivotGrid.Win.PivotGridWindowsFormsModule()
        Me.BudgetingSystemModule1 = New BudgetingSystem.BudgetingSystemModule()
        Me.HrModule1 = New HR.HRModule()
        Me.StoreModule1 = New Store.StoreModule()
        Me.AssetsModule1 = New Assets.AssetsModule()
        Me.RmisSystemModule1 = New RMISSystem.Module.RMISSystemModule()
        Me.BillingModule1 = New Billing.BillingModule()
        Me.ReportsModuleV21 = New DevExpress.ExpressApp.ReportsV2.ReportsModuleV2()
        Me.ReportsWindowsFormsModuleV21 = New DevExpress.ExpressApp.ReportsV2.Win.ReportsWindowsFormsModuleV2()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'sqlConnection1
        '
        Me.sqlConnection1.ConnectionString = "Integrated Security=SSPI;Pooling=false;Data Source=.\SQLEXPRESS;Initial Catalog=F" & _
            "undAccountingSys"
        Me.sqlConnection1.FireInfoMessageEventOnUserErrors = False
        '
        'ValidationModule1
        '
        Me.ValidationModule1.AllowValidationDetailsAccess = True
        Me.ValidationModule1.IgnoreWarningAndInformationRules = False
        '
        'SecurityStrategyComplex1
        '
        Me.SecurityStrategyComplex1.Authentication = Me.AuthenticationStandard1
        Me.SecurityStrategyComplex1.RoleType = GetType(FundAccountingSys.Module.ExtendedSecurityRole)
        Me.SecurityStrategyComplex1.UserType = GetType(DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)
        '
        'AuthenticationStandard1
        '
        Me.AuthenticationStandard1.LogonParametersType = GetType(DevExpress.ExpressApp.Security.AuthenticationStandardLogonParameters)
        '
        'ReportsModule1
        '
        Me.ReportsModule1.EnableInplaceReports = True
        Me.ReportsModule1.ReportDataType = GetType(DevExpress.Persistent.BaseImpl.ReportData)
        '
        'module4
        '
        Me.module4.ResourcesExportedToModel.Add(GetType(DevExpress.ExpressApp.Reports.Win.ReportControlLocalizer))
        Me.module4.ResourcesExportedToModel.Add(GetType(DevExpress.ExpressApp.Localization.PreviewControlLocalizer))
        '
        'PivotChartModuleBase1
        '
        Me.PivotChartModuleBase1.ShowAdditionalNavigation = False
        '
        'ReportsModuleV21
        '
        Me.ReportsModuleV21.EnableInplaceReports = True
        Me.ReportsModuleV21.ReportDataType = GetType(DevExpress.Persistent.BaseImpl.ReportDataV2)
        '
        'FundAccountingSysWindowsFormsApplication
        '
        Me.ApplicationName = "FundAccountingSys"
        Me.Connection = Me.sqlConnection1
        Me.Modules.Add(Me.module1)
        Me.Modules.Add(Me.module2)
        Me.Modules.Add(Me.ValidationModule1)
        Me.Modules.Add(Me.ValidationWindowsFormsModule1)
        Me.Modules.Add(Me.SecurityModule1)
        Me.Modules.Add(Me.ViewVariantsModule1)
        Me.Modules.Add(Me.ConditionalAppearanceModule1)
        Me.Modules.Add(Me.BusinessClassLibraryCustomizationModule1)
        Me.Modules.Add(Me.ReportsModule1)
        Me.Modules.Add(Me.ReportsWindowsFormsModule1)
        Me.Modules.Add(Me.TreeListEditorsModuleBase1)
        Me.Modules.Add(Me.TreeListEditorsWindowsFormsModule1)
        Me.Modules.Add(Me.CloneObjectModule1)
        Me.Modules.Add(Me.KpiModule1)
        Me.Modules.Add(Me.ChartModule1)
        Me.Modules.Add(Me.PivotGridModule1)
        Me.Modules.Add(Me.ReportsModuleV21)
        Me.Modules.Add(Me.module3)
        Me.Modules.Add(Me.ScriptRecorderModuleBase1)
        Me.Modules.Add(Me.ScriptRecorderWindowsFormsModule1)
        Me.Modules.Add(Me.PivotChartModuleBase1)
        Me.Modules.Add(Me.PivotChartWindowsFormsModule1)
        Me.Modules.Add(Me.SchedulerModuleBase1)
        Me.Modules.Add(Me.SchedulerWindowsFormsModule1)
        Me.Modules.Add(Me.ChartWindowsFormsModule1)
        Me.Modules.Add(Me.FileAttachmentsWindowsFormsModule1)
        Me.Modules.Add(Me.PivotGridWindowsFormsModule1)
        Me.Modules.Add(Me.BudgetingSystemModule1)
        Me.Modules.Add(Me.HrModule1)
        Me.Modules.Add(Me.StoreModule1)
        Me.Modules.Add(Me.AssetsModule1)
        Me.Modules.Add(Me.RmisSystemModule1)
        Me.Modules.Add(Me.BillingModule1)
        Me.Modules.Add(Me.ReportsWindowsFormsModuleV21)
        Me.Modules.Add(Me.module4)
        Me.Modules.Add(Me.HtmlPropertyEditorWindowsFormsModule1)
        Me.Security = Me.SecurityStrategyComplex1
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Order matters here: the splash image must be up before the designer builds the modules, and
    ''' `OnInitialized` later hides it.
    ''' </summary>
    Public Sub New()
        InitializeComponentExtracted()
        InitializeComponent()
        Me.DelayedViewItemsInitialization = True
    End Sub

    ''' <summary>
    ''' Wraps data access in a secured provider, so every object space honours the permissions of
    ''' the complex security strategy. The cast requires `Security` to be a
    ''' `SecurityStrategyComplex`, which `InitializeComponent` assigns.
    ''' </summary>
    Protected Overrides Sub CreateDefaultObjectSpaceProvider(ByVal args As CreateCustomObjectSpaceProviderEventArgs)
        Dim securedProvider As New SecuredObjectSpaceProvider(CType(Security, SecurityStrategyComplex), args.ConnectionString, args.Connection)
        securedProvider.AllowICommandChannelDoWithSecurityContext = True
        args.ObjectSpaceProvider = securedProvider
    End Sub

    ''' <summary>
    ''' Creates the logon window's object space and stores it on the parameters object so the logon
    ''' form can query data through it. The cast throws if a different logon parameter type is
    ''' supplied.
    ''' </summary>
    Protected Overrides Function CreateLogonWindowObjectSpace(ByVal logonParameters As Object) As IObjectSpace
        CType(logonParameters, ChangeDatabaseStandardAuthenticationLogonParameters).ObjectSpace = ObjectSpaceProvider.CreateObjectSpace()
        Return CType(logonParameters, ChangeDatabaseStandardAuthenticationLogonParameters).ObjectSpace
    End Function

    Protected Overrides Sub Logon(ByVal logonWindowArgs As DevExpress.ExpressApp.Actions.PopupWindowShowActionExecuteEventArgs)
        MyBase.Logon(logonWindowArgs)
        Dim cs As String = Me.ConnectionString.ToString
    End Sub

    ''' <summary>
    ''' Runs the schema updater and marks the mismatch handled; the outcome afterwards depends on
    ''' whether a debugger is attached.
    ''' </summary>
    Private Sub FundAccountingSysWindowsFormsApplication_DatabaseVersionMismatch(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.DatabaseVersionMismatchEventArgs) Handles MyBase.DatabaseVersionMismatch
        Try
            e.Updater.Update()
            e.Handled = True
            If Debugger.IsAttached Then
                e.Updater.Update()
                e.Handled = True
            Else
                System.Windows.Forms.Application.Exit()
            End If
        Catch ex As Exception
            MsgBox("")
        End Try

    End Sub

    ''' <summary>
    ''' Adds the current UI culture to the selectable languages unless it is en-US or already
    ''' listed. For example, de-DE is appended once, and a second call finds it through `IndexOf`
    ''' and skips it.
    ''' </summary>
    Private Shared Sub FundAccountingSysWindowsFormsApplication_CustomizeLanguagesList(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.CustomizeLanguagesListEventArgs)
        Dim userLanguageName As String = System.Threading.Thread.CurrentThread.CurrentUICulture.Name
        If (userLanguageName <> "en-US") And (e.Languages.IndexOf(userLanguageName) = -1) Then
            e.Languages.Add(userLanguageName)
        End If
    End Sub

    ''' <summary>
    ''' Reads the splash picture from an embedded resource of the assembly containing `Program`; a
    ''' missing resource makes the `Bitmap` constructor fail.
    ''' </summary>
    Private Shared Function GetImage() As Image
        ' Create a Bitmap image from an image resource
        Dim asm As System.Reflection.Assembly = GetType(Program).Assembly
        Dim splashImage As New Bitmap(asm.GetManifestResourceStream("FundAccountingSys.Win.DefSplashImage.png"))
        Return splashImage
    End Function

    Private Sub InitializeComponentExtracted()
        Dim splashImage As Image = GetImage()
        SplashScreenManager.ShowImage(splashImage, True, True, SplashImagePainter.Painter)
        LongInitialization()
    End Sub


    ''' <summary>
    ''' Three fixed stages drive the splash progress display. Each stage sets a caption and counts 1
    ''' to 20 with 10 ms sleeps, so about 200 ms per stage and roughly 600 ms in all before designer
    ''' setup starts.
    ''' </summary>
    Protected Sub LongInitialization()
        BaseInitialization()
        LoadFonts()
        LoadTextures()
    End Sub

    Private Sub BaseInitialization()
        ' Any error while updating the painter or invalidating the splash is ignored, so progress
        ' display never stops construction.
        On Error Resume Next
        SplashImagePainter.Painter.ViewInfo.Stage = "Initialization"
        For i As Integer = 1 To 20
            Thread.Sleep(10)
            SplashImagePainter.Painter.ViewInfo.Counter = i
            ' Forces the splash to repaint so the new counter value is drawn.
            SplashScreenManager.Default.Invalidate()
        Next i
    End Sub

    Private Sub LoadFonts()
        On Error Resume Next
        SplashImagePainter.Painter.ViewInfo.Stage = "Loading Models"
        For i As Integer = 1 To 20
            Thread.Sleep(10)
            SplashImagePainter.Painter.ViewInfo.Counter = i
            SplashScreenManager.Default.Invalidate()
        Next i
    End Sub

    Private Sub LoadTextures()
        On Error Resume Next
        SplashImagePainter.Painter.ViewInfo.Stage = "Loading Controllers"
        For i As Integer = 1 To 20
            Thread.Sleep(10)
            SplashImagePainter.Painter.ViewInfo.Counter = i
            SplashScreenManager.Default.Invalidate()
        Next i
    End Sub

    ''' <summary>
    ''' Hides the splash shown by the constructor once framework initialization completes.
    ''' </summary>
    Protected Overrides Sub OnInitialized()
        MyBase.OnInitialized()
        SplashScreenManager.HideImage()
    End Sub

    Protected Overrides Sub LoadUserDifferences()
        MyBase.LoadUserDifferences()
    End Sub

    Protected Overrides Sub ShowStartupWindow()
        MyBase.ShowStartupWindow()
        If Today.Month.ToString() = "12" Then
            If Today.Day >= 20 Then
                ShowAlert()
            End If
        End If

    End Sub

    Private Sub ShowAlert()

    End Sub

    ''' <summary>
    ''' Restores the last saved logon values only when the parameters are the standard type and no
    ''' user name is filled in yet, so a preset user name is never overwritten.
    ''' </summary>
    Protected Overrides Sub ReadLastLogonParametersCore(ByVal storage As DevExpress.ExpressApp.Utils.SettingsStorage, ByVal logonObject As Object)
        Dim logonParameters As AuthenticationStandardLogonParameters = TryCast(logonObject, AuthenticationStandardLogonParameters)

        If Not logonParameters Is Nothing Then
            If String.IsNullOrEmpty(logonParameters.UserName) Then
                MyBase.ReadLastLogonParametersCore(storage, logonObject)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Before logon finishes, retargets the connection to the database named in the logon
    ''' parameters, which must implement `IDatabaseNameParameter`. It then sets the default UI font.
    ''' </summary>
    Protected Overrides Sub OnLoggingOn(ByVal args As LogonEventArgs)
        MyBase.OnLoggingOn(args)
        ChangeDatabaseHelper.UpdateDatabaseName(Me, CType(args.LogonParameters, IDatabaseNameParameter).DatabaseName)
        Dim fontType As String = ""
        Dim fontSize As String = ""
        Try
            Dim config As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)

            ' Missing settings are written into the exe configuration with defaults of Tahoma and
            ' 8, so later runs find them stored.
            If System.Configuration.ConfigurationSettings.AppSettings("FontType") Is Nothing Then
                config.AppSettings.Settings.Add("FontType", "Tahoma")
                config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            End If

            If System.Configuration.ConfigurationSettings.AppSettings("FontSize") Is Nothing Then
                config.AppSettings.Settings.Add("FontSize", 8)
                config.Save(System.Configuration.ConfigurationSaveMode.Modified)
            End If

            fontType = System.Configuration.ConfigurationSettings.AppSettings("FontType")
            fontSize = System.Configuration.ConfigurationSettings.AppSettings("FontSize")

            ' The size string converts to a number here. A setting of 10 gives a 10-point font,
            ' while a non-numeric value or an unknown failure lands in the catch below.
            AppearanceObject.DefaultFont = New Font(fontType, fontSize)
        Catch ex As Exception
            ' The fallback font matches the defaults written above, so a bad configuration still
            ' yields a usable appearance.
            AppearanceObject.DefaultFont = New Font("Tahoma", 8)
        End Try

    End Sub

    ''' <summary>
    ''' Points the provider at an in-memory XPO store before the base logoff runs, so no connection
    ''' to the user's database is held. `OnLoggingOn` sets the real database again at the next
    ''' logon.
    ''' </summary>
    Public Overrides Sub LogOff()
        Dim connectionString As String = "XpoProvider=InMemoryDataStoreProvider;"
        Me.ObjectSpaceProvider.ConnectionString = connectionString
        MyBase.LogOff()
    End Sub

    ''' <summary>
    ''' When the change-database helper's `SkipLogonDialog` flag is set, base failure handling is
    ''' bypassed and True is returned directly.
    ''' </summary>
    Protected Overrides Function OnLogonFailed(ByVal logonParameters As Object, ByVal e As Exception) As Boolean
        If FundAccountingSys.Module.Win.WinChangeDatabaseHelper.SkipLogonDialog Then
            Return True
        End If
        Return MyBase.OnLogonFailed(logonParameters, e)
    End Function

    ''' <summary>
    ''' Interface entry that delegates to the shared factory, so callers through
    ''' `IApplicationFactory` get the same configuration as the program's startup.
    ''' </summary>
    Private Function IApplicationFactory_CreateApplication() As WinApplication Implements FundAccountingSys.Module.Win.IApplicationFactory.CreateApplication
        Return FundAccountingSysWindowsFormsApplication.CreateApplication()
    End Function

    ''' <summary>
    ''' Builds a ready-to-run instance by attaching the language handler and the authentication,
    ''' then applying the connection string from configuration.
    ''' </summary>
    Public Shared Function CreateApplication() As FundAccountingSysWindowsFormsApplication
        Dim app As New FundAccountingSysWindowsFormsApplication()
        AddHandler app.CustomizeLanguagesList, AddressOf FundAccountingSysWindowsFormsApplication_CustomizeLanguagesList
        ' Replaces the designer's `AuthenticationStandard` with the change-database authentication
        ' that the logon overrides above depend on.
        CType(app.Security, SecurityStrategyComplex).Authentication = New FundAccountingSys.Module.Win.WinChangeDatabaseStandardAuthentication()
        ' The designer connection stays in effect only when the configuration has no entry named
        ' `ConnectionString`.
        If System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString") IsNot Nothing Then
            app.ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("ConnectionString").ConnectionString
        End If
        Return app
    End Function

End Class
