Imports System.ComponentModel
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating

''' <summary>
''' The revenue module. Its business classes and controllers are found in this assembly; it loads
''' with it the modules its classes and controllers use: security users, conditional appearance,
''' validation rules, the stored reports of both report systems, the Windows Forms controllers
''' (WinModificationsController) and the core accounting module.
''' </summary>
Public NotInheritable Class RMISSystemModule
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
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Validation.ValidationModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Reports.ReportsModule))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.ReportsV2.ReportsModuleV2))
        RequiredModuleTypes.Add(GetType(DevExpress.ExpressApp.Win.SystemModule.SystemWindowsFormsModule))
        RequiredModuleTypes.Add(GetType(FundAccountingSys.Module.FundAccountingSysModule))
    End Sub

    ''' <summary>
    ''' Module dependencies are registered at construction, before the application loads modules.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Returns the part's one updater, which installs the revenue procedures and views.
    ''' </summary>
    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of ModuleUpdater)
        Dim updater As ModuleUpdater = New Updater(objectSpace, versionFromDB)
        ' The stored reports the receipt voucher's print and save actions open by name: the hospital
        ' receipt voucher print HospitalRVoucher (CreateReceiptVoucherController.RevenueInvoicesAndCancellationNotes.vb:312) and the
        ' receipt voucher print RVReport; the customer's account statements HospitalCustomer and
        ' WebCustomerData (CreateReceiptVoucherController.RequestVoucherAndCustomerReports.vb).
        Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
        reports.AddPredefinedReport(Of HospitalRVCredit)("HospitalRVoucher")
        reports.AddPredefinedReport(Of RVReport)("RVReport")
        reports.AddPredefinedReport(Of HospitalCustomerReport)("HospitalCustomer")
        reports.AddPredefinedReport(Of WebCustomerReport)("WebCustomerData")
        Return New ModuleUpdater() {updater, reports}
    End Function
End Class
