Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
''' <summary>
''' The budgeting module. Its business classes and its controllers (BSDocStatus,
''' BSApprovalHistory) are found in this assembly once the application adds the module. Its updater
''' installs the vouchers' stage history triggers.
''' </summary>
Public NotInheritable Class BudgetingSystemModule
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
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Security.SecurityModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.ConditionalAppearance.ConditionalAppearanceModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Reports.ReportsModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.PivotGrid.PivotGridModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Validation.ValidationModule))
        RequiredModuleTypes.Add(GetType(FundAccountingSys.Module.FundAccountingSysModule))
    End Sub

    ''' <summary>
    ''' Module dependencies are registered at construction, before the application loads modules.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of ModuleUpdater)
        Return New ModuleUpdater() {New Updater(objectSpace, versionFromDB)}
    End Function
End Class
