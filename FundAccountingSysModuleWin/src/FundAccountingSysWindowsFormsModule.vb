' Declares the Windows Forms module of the XAF application. The constructor runs
' InitializeComponent, which exports the Analysis type and lists the platform modules plus the
' budgeting, HR, store and assets modules, so the framework loads them along with this one.
' GetModuleUpdaters supplies the database updater that registers the journal voucher report.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.ExpressApp.Win.SystemModule
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Validation.Win
Imports DevExpress.ExpressApp.TreeListEditors.Win
Imports DevExpress.ExpressApp.ScriptRecorder.Win
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.Reports.Win
Imports DevExpress.ExpressApp.PivotChart.Win
Imports DevExpress.ExpressApp.Scheduler.Win
Imports DevExpress.ExpressApp.Chart.Win
Imports DevExpress.ExpressApp.FileAttachments.Win
Imports DevExpress.ExpressApp.PivotGrid.Win
Imports DevExpress.Persistent.BaseImpl

<ToolboxItemFilter("Xaf.Platform.Win")>
Public NotInheritable Class FundAccountingSysWindowsFormsModule
	Inherits ModuleBase
	Private components As System.ComponentModel.IContainer = Nothing
	Protected Overrides Sub Dispose(disposing As Boolean)
		' components stays Nothing unless designer components are added, so the check avoids a
		' null call.
		If disposing AndAlso (components IsNot Nothing) Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub
	#Region "Component Designer generated code"
	' Required by the Component Designer - do not modify
	' the following method with the code editor.
	Private Sub InitializeComponent()
		Me.AdditionalExportedTypes.Add(GetType(Analysis))
		Me.RequiredModuleTypes.Add(GetType(SystemWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(SecurityModule))
		Me.RequiredModuleTypes.Add(GetType(ValidationWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(TreeListEditorsWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(ScriptRecorderWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(ReportsWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(PivotChartWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(SchedulerWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(ChartWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(FileAttachmentsWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(PivotGridWindowsFormsModule))
		Me.RequiredModuleTypes.Add(GetType(BudgetingSystem.BudgetingSystemModule))
		Me.RequiredModuleTypes.Add(GetType(HR.HRModule))
		Me.RequiredModuleTypes.Add(GetType(Store.StoreModule))
		Me.RequiredModuleTypes.Add(GetType(Assets.AssetsModule))
	End Sub
	#End Region
	Public Sub New()
		InitializeComponent()
	End Sub
	''' <summary>
	''' The journal voucher print (over the journal vouchers), listed with the framework's predefined
	''' reports; nothing else opens it.
	''' </summary>
	Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of DevExpress.ExpressApp.Updating.ModuleUpdater)
		Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
		' The report appears under this display name, and the tblJournalVoucherH type is its data
		' source.
		reports.AddPredefinedReport(Of JournalVoucherXtraReport)("سندات القيد", GetType(FundAccountingSys.Module.tblJournalVoucherH))
		' The array holds only the report updater, so this module performs no other database
		' updates.
		Return New DevExpress.ExpressApp.Updating.ModuleUpdater() {reports}
	End Function
End Class
