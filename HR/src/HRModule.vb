Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Updating
Partial Public NotInheritable Class HRModule
    Inherits ModuleBase
    ''' <summary>
    ''' InitializeComponent registers the required modules, so it must run in the constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns HR's one updater, built with the given object space and database version.
    ''' </summary>
    Public Overrides Function GetModuleUpdaters(ByVal objectSpace As IObjectSpace, ByVal versionFromDB As Version) As IEnumerable(Of ModuleUpdater)
        Dim updater As ModuleUpdater = New Updater(objectSpace, versionFromDB)
        ' The report classes no HR action opens, listed with the framework's predefined reports.
        Dim reports As New DevExpress.ExpressApp.ReportsV2.PredefinedReportsUpdater(Application, objectSpace, versionFromDB)
        reports.AddPredefinedReport(Of SalarySlipSPReport)("قسيمة الراتب")
        reports.AddPredefinedReport(Of TimesEmployeeForSchools)("دوام موظفي المدارس")
        reports.AddPredefinedReport(Of NotPromotiedEmp)("الموظفون الموقوفة ترقيتهم")
        Return New ModuleUpdater() {updater, reports}
    End Function

    ''' <summary>
    ''' Registers HR's criteria functions once the application sets the module up, before any
    ''' view or criterion that names them is evaluated.
    ''' </summary>
    Public Overrides Sub Setup(ByVal application As XafApplication)
        MyBase.Setup(application)
        CanCancelApprovedSalary.Register()
        GetCurrentUserBranch.Register()
        GetCurrentUserCompany.Register()
    End Sub
End Class
