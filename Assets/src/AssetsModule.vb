Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Persistent.Base
Imports DevExpress.Xpo
Imports FundAccountingSys.Module
''' <summary>
''' The fixed-asset module: asset cards, their vouchers and reports. It builds on the store module
''' (loading voucher lines taken into capitalization) and the HR module (departments and
''' employees holding assets), which in turn need the core accounting module.
''' </summary>
Public NotInheritable Class AssetsModule
    Inherits ModuleBase

    Private components As IContainer = Nothing

    ' Override the dispose method to clean up the component container.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        ' Set required Module dependencies
        RequiredModuleTypes.Add(GetType(Security.SecurityModule))
        RequiredModuleTypes.Add(GetType(ConditionalAppearance.ConditionalAppearanceModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Reports.ReportsModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Validation.ValidationModule))
        RequiredModuleTypes.Add(GetType(HR.HRModule))
        RequiredModuleTypes.Add(GetType(Store.StoreModule))

        RequiredModuleTypes.Add(GetType(FundAccountingSys.Module.FundAccountingSysModule))

    End Sub

    ''' <summary>
    ''' Module dependencies are registered at construction, before the application loads modules.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Returns the part's one updater (status rows, scripts and report layouts), built with the
    ''' given object space and database version.
    ''' </summary>
    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of ModuleUpdater)
        Dim updater As ModuleUpdater = New Updater(objectSpace, versionFromDB)
        ' The report class no asset action opens, listed with the framework's predefined reports.
        Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
        reports.AddPredefinedReport(Of XtraReport1)("XtraReport1")
        Return New ModuleUpdater() {updater, reports}
    End Function
End Class
