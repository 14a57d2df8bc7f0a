' Registers the billing part as an application module. Its constructor runs InitializeComponent,
' which exports the report parameter data type and the XPO base classes to the model. It also
' makes the RMIS system, conditional appearance and reports modules required modules.
' GetModuleUpdaters supplies the database updaters.
Imports Microsoft.VisualBasic
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base.General
Imports RMISSystem.Module
Imports DevExpress.ExpressApp.Xpo


Public NotInheritable Class BillingModule
    Inherits ModuleBase

    Private components As System.ComponentModel.IContainer = Nothing

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        '
        ' BillingModule
        '
        Me.AdditionalExportedTypes.Add(GetType(ReportData))
        Me.AdditionalExportedTypes.Add(GetType(DevExpress.Xpo.XPObject))
        Me.AdditionalExportedTypes.Add(GetType(DevExpress.Xpo.XPCustomObject))
        Me.AdditionalExportedTypes.Add(GetType(DevExpress.Xpo.XPBaseObject))
        Me.AdditionalExportedTypes.Add(GetType(DevExpress.Xpo.PersistentBase))
        Me.RequiredModuleTypes.Add(GetType(RMISSystem.Module.RMISSystemModule))
        Me.RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.ConditionalAppearance.ConditionalAppearanceModule))
        Me.RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Reports.ReportsModule))
    End Sub

    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of DevExpress.ExpressApp.Updating.ModuleUpdater)
        Dim updater As DevExpress.ExpressApp.Updating.ModuleUpdater = New Updater(objectSpace, versionFromDB)
        ' The report class no billing action opens, listed with the framework's predefined reports.
        Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
        reports.AddPredefinedReport(Of CustomerData)("CustomerData")
        ' Both updaters are returned, so the framework runs the billing Updater and the
        ' predefined-report registration on each database update.
        Return New DevExpress.ExpressApp.Updating.ModuleUpdater() {updater, reports}
    End Function

End Class
