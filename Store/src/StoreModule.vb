' Declares the Store module for the application framework. It lists the modules it depends on,
' such as the security, reports, validation, HR and fund-accounting modules, and supplies the
' updater that upgrades its database.
Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp.Xpo
Imports FundAccountingSys.Module
Imports FundAccountingSys.Module.SecuritySystemModule.AccountingSecuritySystemModule
Public NotInheritable Class StoreModule
    Inherits ModuleBase

    Private components As IContainer = Nothing

    ' Override the dispose method to clean up the component container.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on explicit disposal, not during finalization.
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
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.PivotGrid.PivotGridModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Validation.ValidationModule))
        RequiredModuleTypes.Add(GetType(HR.HRModule))

        RequiredModuleTypes.Add(GetType(FundAccountingSys.Module.FundAccountingSysModule))


    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Returns a single Updater, built from the supplied object space and stored database version.
    ''' </summary>
    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of ModuleUpdater)
        Dim updater As ModuleUpdater = New Updater(objectSpace, versionFromDB)
        Return New ModuleUpdater(){updater}
    End Function
End Class
