' Builds the HR report menus as single-choice actions and decides which report groups the current
' user may open. The parameterless constructor creates the actions, registers them with the
' controller and attaches each action's Execute event to its handler method. Each time the
' controller activates, it sets one Boolean flag per report group. CanViewReports sets each flag
' from the general settings record and the licence descriptions in the ObjectSpace. Dispose
' releases the components container that holds the actions.
Imports DevExpress.XtraReports.UI
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions

Partial Public Class HrReportsView
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' Creates the report menus (InitializeComponent), registers them as this controller's
    ''' actions and attaches each menu to its handler in the other parts of this class.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Place any initialization after the InitializeComponent() call.
        Me.RegisterActions(Me.components)

        ' The action fields are assigned in InitializeComponent, so these AddHandler calls must
        ' stay after it; before it, each field would still be Nothing and AddHandler would throw.
        AddHandler HrReports.Execute, AddressOf HrReports_Execute
        AddHandler TimesEmployeeAttendanceReports.Execute, AddressOf TimesEmployeeAttendance_Execute
        AddHandler AbsenceReports.Execute, AddressOf Absence_Execute
        AddHandler LossTimeReports.Execute, AddressOf LossTimeReports_Execute
        AddHandler OverTimeReports.Execute, AddressOf OverTimeReports_Execute
        AddHandler BonusesAndDeductionReports.Execute, AddressOf BonusesAndDeductionReports_Execute
        AddHandler VacationReports.Execute, AddressOf VacationReports_Execute
        AddHandler VacationReports2.Execute, AddressOf VacationReports2_Execute
        AddHandler LoansReports.Execute, AddressOf LoansReports_Execute
        AddHandler SalaryReports.Execute, AddressOf SalaryReports_Execute
        AddHandler EndOfServiceReports.Execute, AddressOf EndOfServiceReports_Execute
        AddHandler RetirementReports.Execute, AddressOf RetirementReports_Execute
        AddHandler EmployeesReports.Execute, AddressOf EmployeesReports_Execute
        AddHandler ProductivityReports.Execute, AddressOf ProductivityReports_Execute
        AddHandler SalaryTransferReports.Execute, AddressOf SalaryTransferReports_Execute
        AddHandler AllowanceReports.Execute, AddressOf AllowanceReports_Execute
        AddHandler SavingFundReports.Execute, AddressOf SavingFundReports_Execute
        AddHandler EmployeePlanReports.Execute, AddressOf EmployeePlanReports_Execute
        AddHandler LeaveReports.Execute, AddressOf LeaveReports_Execute
        AddHandler EmployeesReports1.Execute, AddressOf EmployeesReports1_Execute
        AddHandler EmployeesReports2.Execute, AddressOf EmployeesReports2_Execute
    End Sub

    ''' <summary>
    ''' A report group of the Hr Reports menu opens its reports unless the licence plan hides it,
    ''' as HideNavigationItems hides a navigation item: a LicenseProgramDescription of the general
    ''' settings' licence type named after the group (its Data) with Visible off; the user Admin
    ''' sees every group.
    ''' </summary>
    Protected Overrides Sub OnActivated()
        MyBase.OnActivated()
        ' The flags are recomputed on every activation, so a licence change is seen the next time
        ' the controller activates. Each call can run up to two ObjectSpace lookups.
        canViewHrReports = CanViewReports("PayrollReports")
        canViewTAReports = CanViewReports("TimeAttendanceReports")
        canViewVacationReports = CanViewReports("VacationReports")
        canViewLoanReports = CanViewReports("LoanReports")
        canViewOtherReports = CanViewReports("OtherReports")
        ' This flag is driven by the group string "DeductionReports", not by a group named after
        ' the flag.
        canViewBounsesReports = CanViewReports("DeductionReports")
        canViewAmwalReports = CanViewReports("AmwalReports")
        canViewTsAdminReports = CanViewReports("TSAdmin")
    End Sub

    ''' <summary>
    ''' Returns False only when a description exists for both the configured licence type and this
    ''' group name, and that description has Visible set to False. Every other path returns True.
    ''' </summary>
    Private Function CanViewReports(ByVal groupName As String) As Boolean
        ' The exact user name "Admin" short-circuits before any database lookup.
        If SecuritySystem.CurrentUserName = "Admin" Then Return True
        ' Only the general setting whose SerialNo equals 1 is consulted. FindObject yields Nothing
        ' when no such record exists.
        Dim setting As GeneralSetting = ObjectSpace.FindObject(Of GeneralSetting)(New DevExpress.Data.Filtering.BinaryOperator("SerialNo", 1))
        ' With no settings record, or no licence type set on it, no group can be hidden and every
        ' flag becomes True.
        If setting Is Nothing OrElse setting.LicenseSystemType Is Nothing Then Return True
        ' The two BinaryOperators are joined with And, so a description must match both the
        ' licence type and the group name.
        Dim description As LicenseProgramDescription = ObjectSpace.FindObject(Of LicenseProgramDescription)(New DevExpress.Data.Filtering.BinaryOperator("LicenseProgramType", setting.LicenseSystemType) And New DevExpress.Data.Filtering.BinaryOperator("NavigationName", groupName))
        ' Example: licence type T with a description for "LoanReports" where Visible is False
        ' gives False. If no row exists for "LoanReports", the result is True.
        Return description Is Nothing OrElse description.Visible
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's own parameterless constructor, so the actions are created
        ' and their handlers attached before the controller joins the container.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The actions are registered in components, so disposing the container also disposes them.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These handlers are attached with AddHandler rather than Handles clauses. Assigning a new
    ''' action to one of these fields therefore leaves the handler on the old action.
    ''' </summary>
    Friend WithEvents HrReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents TimesEmployeeAttendanceReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents AbsenceReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents LossTimeReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents OverTimeReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents BonusesAndDeductionReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents VacationReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents VacationReports2 As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents LoansReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents SalaryReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents EndOfServiceReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents RetirementReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents EmployeesReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents ProductivityReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents SalaryTransferReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents SavingFundReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents AllowanceReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents EmployeePlanReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents LeaveReports As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents EmployeesReports1 As DevExpress.ExpressApp.Actions.SingleChoiceAction
    Friend WithEvents EmployeesReports2 As DevExpress.ExpressApp.Actions.SingleChoiceAction

    ''' <summary>
    ''' All eight flags stay False until OnActivated runs for the first time.
    ''' </summary>
    Private canViewHrReports As Boolean, canViewTAReports As Boolean, _
        canViewLoanReports As Boolean, canViewAmwalReports As Boolean, _
        canViewBounsesReports As Boolean, canViewVacationReports As Boolean, _
        canViewOtherReports As Boolean, canViewTsAdminReports As Boolean

End Class
