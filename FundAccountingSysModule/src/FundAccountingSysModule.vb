' Configures the application module: it names the platform modules the application needs, exports
' two library business types, plugs custom permission request processors into the security system,
' supplies database updaters and extends the application model. Setup attaches
' RegisterRequestProcessors to the security strategy's CustomizeRequestProcessors event, and that
' handler finds processor classes in this assembly by reflection. GetModuleUpdaters hands the
' framework two updaters, the module's own Updater and one that registers the predefined report
' classes. ExtendModelInterfaces adds the highlight interfaces to the options and detail view
' nodes.
Imports System
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl

Imports DevExpress.ExpressApp.DC
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.Utils

Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Model.NodeGenerators
Imports DevExpress.Utils
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Localization
Imports System.Reflection



''' <summary>
''' Registers the platform modules this application depends on, exports the library Task and Event
''' types, and adds the focused-layout-item highlight settings to the application model.
''' </summary>
Public NotInheritable Class FundAccountingSysModule
    Inherits ModuleBase

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary>
    ''' Calling InitializeComponent here fills RequiredModuleTypes and AdditionalExportedTypes as
    ''' soon as the module is constructed.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not from a finalizer pass.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        ' 
        ' FundAccountingSysModule
        ' 
        Me.AdditionalExportedTypes.Add(GetType(Global.DevExpress.Persistent.BaseImpl.Task))
        Me.AdditionalExportedTypes.Add(GetType(Global.DevExpress.Persistent.BaseImpl.Event))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.SystemModule.SystemModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Validation.ValidationModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Security.SecurityModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.ViewVariantsModule.ViewVariantsModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.ConditionalAppearance.ConditionalAppearanceModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Objects.BusinessClassLibraryCustomizationModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Reports.ReportsModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.CloneObject.CloneObjectModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Kpi.KpiModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.Chart.ChartModule))
        Me.RequiredModuleTypes.Add(GetType(Global.DevExpress.ExpressApp.PivotGrid.PivotGridModule))

    End Sub

    ''' <summary>
    ''' Every permission request of the program is answered by its processor in this assembly,
    ''' built on the current user's permissions.
    ''' </summary>
    Public Overrides Sub Setup(ByVal application As XafApplication)
        MyBase.Setup(application)
        ' TryCast yields Nothing for any other security strategy or for none at all, and then no
        ' custom processors are registered.
        Dim security As DevExpress.ExpressApp.Security.SecurityStrategyComplex = TryCast(application.Security, DevExpress.ExpressApp.Security.SecurityStrategyComplex)
        If security IsNot Nothing Then AddHandler security.CustomizeRequestProcessors, AddressOf RegisterRequestProcessors
    End Sub

    Public Shared Sub RegisterRequestProcessors(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Security.CustomizeRequestProcessorsEventArgs)
        ' Every type in this assembly is inspected each time the event is raised.
        For Each processorType As Type In GetType(FundAccountingSysModule).Assembly.GetTypes()
            Dim baseType As Type = processorType.BaseType
            ' Only direct subclasses of PermissionRequestProcessorBase(Of T) match; a class
            ' deriving from such a subclass has another BaseType and is skipped.
            If baseType IsNot Nothing AndAlso baseType.IsGenericType AndAlso baseType.GetGenericTypeDefinition() Is GetType(DevExpress.ExpressApp.Security.PermissionRequestProcessorBase(Of )) Then
                ' The processor is stored under T, the request type it handles, replacing any
                ' entry for that type; CreateInstance throws if the class has no constructor
                ' taking the permissions object.
                e.Processors(baseType.GetGenericArguments()(0)) = CType(Activator.CreateInstance(processorType, e.Permissions), DevExpress.ExpressApp.Security.IPermissionRequestProcessor)
            End If
        Next
    End Sub

    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of DevExpress.ExpressApp.Updating.ModuleUpdater)
        ' Both updaters receive the same object space and database version.
        Dim updater As DevExpress.ExpressApp.Updating.ModuleUpdater = New Updater(objectSpace, versionFromDB)
        ' The part's report classes, listed with the framework's predefined reports.
        Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
        ' Each call pairs a report class with the display name passed as its string.
        reports.AddPredefinedReport(Of AccountBalance)("أرصدة الحسابات")
        reports.AddPredefinedReport(Of AssetBalance)("أرصدة الأصول")
        reports.AddPredefinedReport(Of BankBalanceReport)("تقرير أرصدة البنوك بكافة العملات")
        reports.AddPredefinedReport(Of BankBalanceReportOnPeriod)("تقرير أرصدة البنوك خلال فترة")
        reports.AddPredefinedReport(Of CashBoxBalance)("أرصدة الصناديق")
        reports.AddPredefinedReport(Of CashBoxBalanceOnPeriod)("أرصدة الصناديق خلال فترة")
        reports.AddPredefinedReport(Of SupplierBalanceReport)("أرصدة الموردين")
        reports.AddPredefinedReport(Of SupplierBalanceReportOnPeriod)("أرصدة الموردين خلال فترة")
        reports.AddPredefinedReport(Of SupplierBalanceReport_Light)("كشف حساب مورد")
        reports.AddPredefinedReport(Of OtherSubAccountBalanceReport)("أرصدة حسابات فرعية أخرى")
        reports.AddPredefinedReport(Of rptFundsBalance_Sheet)("ميزان مراجعة الموازنات")
        reports.AddPredefinedReport(Of rptprojects_vouchers)("سندات المشاريع")
        reports.AddPredefinedReport(Of CarsCostReport)("تكلفة السيارات")
        reports.AddPredefinedReport(Of LandsFillReport)("كشف سيارة للمكبات")
        reports.AddPredefinedReport(Of TransportVoucher)("كشف سند اجمالي")
        ' The module's own updater is listed before the reports updater.
        Return New DevExpress.ExpressApp.Updating.ModuleUpdater() {updater, reports}
    End Function

    ''' <summary>
    ''' The detail view extension reads its default from the Options extension, so both must stay
    ''' registered together.
    ''' </summary>
    Public Overrides Sub ExtendModelInterfaces(ByVal extenders As DevExpress.ExpressApp.Model.ModelInterfaceExtenders)
        MyBase.ExtendModelInterfaces(extenders)
        ' Each Add attaches the members of the second interface to the model nodes of the first.
        extenders.Add(Of DevExpress.ExpressApp.Model.IModelOptions, IModelOptionsHighlightFocusedLayoutItem)()
        extenders.Add(Of DevExpress.ExpressApp.Model.IModelDetailView, IModelDetailViewHighlightFocusedLayoutItem)()
    End Sub

End Class
