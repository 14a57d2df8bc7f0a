' Opens one stored report in a print preview for the item picked from a report menu. The handler
' tests the selected item's Data against the numbers 1 to 63 in an If/ElseIf chain. Each branch
' pairs its number with one permission flag that belongs to the class and is read at the moment of
' the click. The first branch where both match looks up a ReportData record by its exact Name in
' the view's object space. It then hands that record to the frame's ReportServiceController, which
' shows the preview. Nothing is stored between clicks, so each execution stands alone and needs no
' call order.
Imports System.Data.SqlClient
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Persistent.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.ExpressApp.Win.Templates
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Columns
Imports System.Data.OleDb
Imports DevExpress.ExpressApp.Win
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraBars
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Reports

Partial Public Class HrReportsView
    Inherits ViewController

    ''' <summary>
    ''' Handles the report menu's single-choice action. The selected item's Data carries a
    ''' choice number from 1 to 63, and each number opens one stored report in a print preview.
    ''' Data is an Object compared with an Integer, which compiles only with late binding, so
    ''' Data must hold a value that converts to a number. A Data of Nothing compares as 0 and
    ''' matches no branch.
    ''' </summary>
    Private Sub HrReports_Execute(ByVal sender As Object, ByVal e As SingleChoiceActionExecuteEventArgs)
        ' A branch runs only when both the number and its category flag match. If the number
        ' matches but its flag is False, the test fails and every later test fails too,
        ' because each number appears in one branch only. The method then ends without opening
        ' anything or telling the user. A number outside 1 to 63 ends the same way, because
        ' there is no Else. The flags are plain values, so And evaluating both sides has no
        ' side effect. Flags by number: canViewTAReports gates 1, 2, 19, 49 to 54 and 56.
        ' canViewAmwalReports gates 3. canViewBounsesReports gates 4, 6, 11, 16, 17, 36, 39,
        ' 55 and 57. canViewLoanReports gates 5, 7, 8, 34, 35, 40, 48 and 58. canViewHrReports
        ' gates 9, 20 to 25, 32, 37, 45 to 47 and 59. canViewTsAdminReports gates 10, 14 and
        ' 29. canViewOtherReports gates 12, 13, 15, 18, 27, 28, 30, 31 and 38 to 44 except 39
        ' and 40. canViewVacationReports gates 26, 33 and 60 to 63.
        If e.SelectedChoiceActionItem.Data = 1 And canViewTAReports Then
            ' The string is matched against ReportData.Name in the object space character for
            ' character, so names must be kept exactly as they stand here and in the stored
            ' reports. If no stored report has this name, FindObject yields Nothing, and
            ' ShowPreview receives that value.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "AbsenceDaysReport"))
            ' GetController returns the controller instance already attached to this view
            ' controller's frame rather than building a new one. The call sits after FindObject,
            ' so it runs even when the report lookup found nothing.
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            ' At most one branch of the chain runs per click, so at most one preview is requested.
            ' For example, an item with Data 1 and canViewTAReports True passes the very first
            ' test, so the record named AbsenceDaysReport is previewed and no other test is
            ' evaluated.
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 2 And canViewTAReports Then
            ' The string here differs from choice 1 only by the missing "Days". Both reports
            ' are stored separately and share canViewTAReports.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "AbsenceReport"))
            ' Each branch fetches the service again instead of sharing one variable declared above
            ' the chain. Because only one branch runs, the frame is still searched just once per
            ' click.
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 3 And canViewAmwalReports Then
            ' This is the only choice gated by canViewAmwalReports. A user with just that flag
            ' can open this report and no other.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "BankVoucherExcel"))
            ' If the frame carried no ReportServiceController, this variable would be Nothing. The
            ' ShowPreview call on the next line would then raise a NullReferenceException and end
            ' the handler.
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 4 And canViewBounsesReports Then
            ' Choice 4 is the first of nine numbers gated by canViewBounsesReports. With that flag
            ' False, Data 4 passes no test anywhere in the chain, so the click opens nothing.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "BonusesOrDeductionForm"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 5 And canViewLoanReports Then
            ' A BinaryOperator built from a property name and a value compares with Equal. The
            ' Name must therefore match the whole string, and no wildcard or partial match is
            ' involved.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "CurrentLoansReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 6 And canViewBounsesReports Then
            ' The name string is compared exactly as written, spelling included. It may change
            ' only together with the Name of the stored report it points to.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "DeatilsOfEmployeeDeductions"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 7 And canViewLoanReports Then
            ' Choices 7 and 8 both use the loan flag but look up different records. Swapping the
            ' two strings would silently swap the reports the user sees, with no error raised.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "DeatilsOfPaidLoansReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 8 And canViewLoanReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "DetailsOfLoans"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 9 And canViewHrReports Then
            ' Choice 9 is the lowest of the thirteen numbers gated by canViewHrReports, the flag
            ' that covers the most choices in the chain.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "DetailsOfTotalSalary"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)

        ElseIf e.SelectedChoiceActionItem.Data = 10 And canViewTsAdminReports Then
            ' canViewTsAdminReports gates only 10, 14 and 29, so these three stay hidden from
            ' users who hold every other category flag.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeBankVoucherSupReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 11 And canViewBounsesReports Then
            ' For Data 11, tests 1 to 10 fail on the number whatever the flags hold. Test 11 then
            ' passes only when canViewBounsesReports is True, and once it passes no later branch
            ' is tested.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeBonusesAndDeductionsByType"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 12 And canViewOtherReports Then
            ' Choices 12 and 13 share canViewOtherReports even though 14, between them and 15,
            ' uses canViewTsAdminReports. Flags are therefore not grouped by number range.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeCard"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 13 And canViewOtherReports Then
            ' ObjectSpace here is the object space of the view this controller is attached to. The
            ' report record is therefore read through the same object space the view itself uses.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeInformationsReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 14 And canViewTsAdminReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeLoanSupReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 15 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeRetirementReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 16 And canViewBounsesReports Then
            ' Choices 16 and 17 differ only by the InMonth suffix in the stored name. Because
            ' Equal compares whole values, neither lookup can return the other record.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesBonusesAndDeductions"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 17 And canViewBounsesReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesBonusesAndDeductionsInMonth"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 18 And canViewOtherReports Then
            ' EmployeesInformationReport here and EmployeeInformationsReport at choice 13 are
            ' distinct strings, with the plural s on different words. Each lookup finds only its
            ' own record.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesInformationReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 19 And canViewTAReports Then
            ' Loss time appears twice in the chain: here under the time attendance flag, and at
            ' choice 36 under the bonuses flag, each with its own stored name.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesLossTimeReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 20 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesProductivityReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 21 And canViewHrReports Then
            ' Choices 21 and 22 name two distinct records, EmployeesSalaryDetail and
            ' EmployeesSalaryDetailsReport. A user holding canViewHrReports can open both.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesSalaryDetail"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 22 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesSalaryDetailsReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 23 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesStatementOfAccount"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 24 And canViewHrReports Then
            ' Choices 23, 24 and 25 point at three stored reports whose names differ only by a
            ' trailing 1 or by singular versus plural. A change to one of these strings must
            ' not make it match another.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeesStatementOfAccount1"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 25 And canViewHrReports Then
            ' Take Data 25 with canViewHrReports False. Every test from 1 to 63 fails, because
            ' only this branch carries 25, so no record is read and no preview appears.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeStatementOfAccount"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 26 And canViewVacationReports Then
            ' Choice 26 sits apart from the other vacation choices at 33 and 60 to 63. Its flag
            ' cannot be inferred from its position in the numbering.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EmployeeVacationBalance"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 27 And canViewOtherReports Then
            ' Choices 27 and 28 open two separate end-of-service records under the same flag. One
            ' name ends in Employee and the other in Employees.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EndOfServiceFormForEmployee"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 28 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "EndOfServiceReportForEmployees"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 29 And canViewTsAdminReports Then
            ' This choice opens the stored report named Header directly, under the same lookup
            ' and preview as the others.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "Header"))
            ' As in every branch, the lookup result is not checked here. A missing record named
            ' Header reaches ShowPreview as Nothing.
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 30 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "InsuranceReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 31 And canViewOtherReports Then
            ' InsuranceReport at choice 30 is a prefix of this name. Because the comparison is
            ' Equal and not a starts-with test, choice 30 never picks up this longer-named record.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "InsuranceReportForDirectorateOfHealth"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 32 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "LastSalarySlipForEmployee"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 33 And canViewVacationReports Then
            ' LeaveForm here and VacationForm at choice 60 are separate records, both gated by
            ' canViewVacationReports.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "LeaveForm"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 34 And canViewLoanReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "LoanForm"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 35 And canViewLoanReports Then
            ' The stored name is spelled as shown, and the string must keep that spelling for the
            ' lookup to succeed.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "LoansDetialsReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 36 And canViewBounsesReports Then
            ' The category is set per branch, not derived from the report name. This loss-time
            ' report is gated by the bonuses flag, while choice 19 is gated by
            ' canViewTAReports.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "LossTimeReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 37 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "MonthlyVariablesReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 38 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "NewEmployeesReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 39 And canViewBounsesReports Then
            ' Choices 39 and 40 fall inside the run 38 to 44, which otherwise uses
            ' canViewOtherReports. Anyone regrouping permissions must check each branch, not
            ' assume one flag per range.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "OverTimeReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 40 And canViewLoanReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "PaidLoansReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 41 And canViewOtherReports Then
            ' StopSalaryForEmployeesReport precedes the retirement reports at 42 to 44. Those
            ' three are not numbered next to EmployeeRetirementReport at 15, although all four
            ' share canViewOtherReports.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "StopSalaryForEmployeesReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 42 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "RetirementBalanceReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 43 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "RetirementForBankReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 44 And canViewOtherReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "RetirementReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 45 And canViewHrReports Then
            ' SalaryForBankReport is gated by canViewHrReports, while RetirementForBankReport at
            ' 43 uses canViewOtherReports. Reports of similar shape can need different
            ' permissions.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "SalaryForBankReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 46 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "SalarySlipReportForEmployee"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 47 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "SalarySlipReportForSubDepartment"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 48 And canViewLoanReports Then
            ' StopLoansReport uses the loan flag, whereas the stop-salary report at choice 41 uses
            ' canViewOtherReports.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "StopLoansReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 49 And canViewTAReports Then
            ' Choices 49 to 54 are consecutive and all gated by canViewTAReports. They are the
            ' time attendance reports in their stored name order.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendance"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 50 And canViewTAReports Then
            ' Choices 50 to 53 narrow the same time attendance data to all employees, one
            ' employee, a sub department and a week, as their stored names state. Each is a
            ' separate record looked up by its own exact name.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendanceForAllEmployees"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 51 And canViewTAReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendanceForEmployee"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 52 And canViewTAReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendanceForSubDep"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 53 And canViewTAReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendanceInWeek"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 54 And canViewTAReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TimeAttendanceSummary"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 55 And canViewBounsesReports Then
            ' Numbers 55 to 59 switch flag at almost every step: bonuses, time attendance,
            ' bonuses, loans, then HR. Adding or moving a choice in this stretch needs its flag
            ' checked one branch at a time.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TotalEmployeeBonusesAndDeductions"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 56 And canViewTAReports Then
            ' Choice 56 is the only time attendance number outside the block 49 to 54.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TotalEmployeesWorkInPeriod"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 57 And canViewBounsesReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TotalOfDeductions"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 58 And canViewLoanReports Then
            ' Each ElseIf reads SelectedChoiceActionItem.Data again and compares it again. Data 58
            ' is therefore read and compared 58 times before its branch runs.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TotalOfLoans"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 59 And canViewHrReports Then
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "TotalSalaryReport"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 60 And canViewVacationReports Then
            ' Choices 60 to 63 all use canViewVacationReports, as do 26 and 33 earlier in the
            ' chain.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "VacationForm"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 61 And canViewVacationReports Then
            ' The name VacationsForAllEmployeeInPeriod is matched exactly as written, so a record
            ' with a different plural form would not be found.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "VacationsForAllEmployeeInPeriod"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 62 And canViewVacationReports Then
            ' VacationsForEmployee is also the start of the name at choice 63. Only the exact
            ' Equal match keeps these two lookups apart.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "VacationsForEmployee"))
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            reportService.ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 63 And canViewVacationReports Then
            ' This is the highest number handled. A new report needs an unused number, its own
            ' branch and a menu item whose Data carries that number. If a number were
            ' repeated, the first branch with a true flag would win, so a later duplicate
            ' would open only for users who lack the earlier branch's category.
            Dim report = ObjectSpace.FindObject(Of ReportData)(New DevExpress.Data.Filtering.BinaryOperator("Name", "VacationsForEmployee_WithBalance"))
            ' If FindObject returned Nothing here, ShowPreview would receive Nothing. What happens
            ' then is decided inside ReportServiceController, not in this handler.
            Dim reportService = Frame.GetController(Of ReportServiceController)()
            ' Once the chosen preview call returns, control passes End If and the handler ends. It
            ' writes nothing back to the event arguments, so the action's state is the same as
            ' before the click.
            reportService.ShowPreview(report)


        End If

    End Sub

End Class
