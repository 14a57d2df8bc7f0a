' Handlers for DevExpress XAF single-choice report actions on a view controller. Each handler
' reads the Data value of the chosen item and finds the matching ReportData by its Name in the
' view's ObjectSpace. It then opens a preview through the frame's ReportServiceController. Some
' handlers first cast View.CurrentObject to a business type and pass a criteria, built from that
' object's Oid or salary month, to narrow the report's rows. The handlers share only the view, its
' ObjectSpace and the Frame, and a Data value that matches no branch does nothing.
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.ExpressApp.SystemModule
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Security.Strategy

Partial Public Class HrReportsView
    Inherits DevExpress.ExpressApp.ViewController


    ''' <summary>
    ''' Maps attendance menu items to report names. Items 3, 8, 9, 10 and 83 each open a report
    ''' without any criteria, so the report itself decides which rows it shows.
    ''' </summary>
    Private Sub TimesEmployeeAttendance_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        ' CType throws if the view's current object is not a TimesEmployeeTableView, so this
        ' action must only be available on views of that type, and a selected object must exist.
        Dim timesEmployee As TimesEmployeeTableView = CType(View.CurrentObject, TimesEmployeeTableView)
        Dim sDate As Date = timesEmployee.StartDate
        Dim eDate As Date = timesEmployee.EndDate
        eDate = eDate.AddHours(23)
        ' Data is an Object compared with integer literals through late-bound comparison. Each
        ' item's Data must hold a value that compares equal to one of these numbers, or the click
        ' is silently ignored.
        If e.SelectedChoiceActionItem.Data = 3 Then
            ' BinaryOperator("Name", ...) builds an equality criteria on the report's Name
            ' property. The stored report name must match this text exactly for FindObject to
            ' return it.
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TimeAttendanceForSubDep"))
            ' The report service controller is fetched from the current Frame on every call, so
            ' these handlers only work while the controller is active in the same frame.
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 8 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TimeAttendanceInWeek"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 9 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TimeAttendanceSummary"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 10 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TotalEmployeesWorkInPeriod"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 83 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TimeAttendanceForEmployee"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        End If
    End Sub

    ''' <summary>
    ''' Item 5 is the only choice handled here. Any other Data value falls through with no effect.
    ''' </summary>
    Private Sub Absence_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 5 Then
            ' Unlike the other handlers, the lookup and preview are wrapped. Any exception raised
            ' while finding or previewing the report is caught here instead of reaching the
            ' framework.
            Try
                Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "AbsenceReport"))
                Frame.GetController(Of ReportServiceController).ShowPreview(report)
            Catch ex As Exception
                ' MsgBox shows a modal box and the exception itself is discarded, so the user sees
                ' only this fixed text.
                MsgBox("Error in report (AbsenceReport) or not found.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Single-item handler: Data 6 opens the loss-time report with no criteria.
    ''' </summary>
    Private Sub LossTimeReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 6 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "LossTimeReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        End If
    End Sub

    ''' <summary>
    ''' Single-item handler: Data 7 opens the overtime report with no criteria.
    ''' </summary>
    Private Sub OverTimeReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 7 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "OverTimeReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        End If
    End Sub

    ''' <summary>
    ''' Bonus and deduction reports for items 13, 14, 16, 17, 18 and 62. None of them pass criteria,
    ''' so they are not tied to the selected object.
    ''' </summary>
    Private Sub BonusesAndDeductionReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 13 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeBonusesAndDeductionsByType"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 14 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesBonusesAndDeductions"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 16 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TotalBonusesAndDeductions"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 17 Then
            ' The report name is spelled "DeatilsOfEmployeeDeductions". The stored ReportData must
            ' carry this exact spelling or the lookup finds nothing.
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "DeatilsOfEmployeeDeductions"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 18 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "BonusesAndDeductionsReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 62 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "BonusesOrDeductionForm"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        End If
    End Sub

    ''' <summary>
    ''' Vacation reports. Items 19, 21 and 86 are filtered to the selected employee, while items 20
    ''' and 4 open unfiltered.
    ''' </summary>
    Private Sub VacationReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        ' The cast and the Oid read run before the Data check. A current object that is missing or
        ' not an HrEmployee fails here even for the unfiltered choices 20 and 4.
        Dim VarHrEmployee As HrEmployee = CType(View.CurrentObject, HrEmployee)
        ' The Oid is turned into text so it can be embedded as a quoted constant in the criteria
        ' strings below.
        Dim CurrentEmployee As String = VarHrEmployee.Oid.ToString
        If e.SelectedChoiceActionItem.Data = 19 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeVacationBalance"))
            ' This criteria compares a property named "oid", not "HrEmployee". Example: an Oid
            ' whose text is K gives the criteria "oid = 'K'", which is parsed into an equality on
            ' that property.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("oid = '" & CurrentEmployee & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 20 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "VacationsForAllEmployeeInPeriod"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 21 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "VacationsForEmployee"))
            ' Parsed to "HrEmployee = 'K'" for an Oid text K. The report's data source must expose
            ' an HrEmployee member comparable with that quoted value.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 86 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "VacationsTypeForEmployee"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 4 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EffectsOnVacations"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        End If
    End Sub

    ''' <summary>
    ''' A second vacation action with one item, 23, which opens the vacation form for the selected
    ''' employee.
    ''' </summary>
    Private Sub VacationReports2_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim VarHrEmployee As HrEmployee = CType(View.CurrentObject, HrEmployee)
        Dim CurrentEmployee As String = VarHrEmployee.Oid.ToString
        If e.SelectedChoiceActionItem.Data = 23 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "VacationForm"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        End If
    End Sub

    ''' <summary>
    ''' Loan reports. Items 26, 27 and 31 are filtered by the selected employee. Items 24, 25, 29
    ''' and 30 ignore the selection but still require an HrEmployee current object because of the
    ''' cast below.
    ''' </summary>
    Private Sub LoansReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        ' As in the vacation handlers, the cast and Oid read happen first and fail for a missing
        ' or wrong-typed current object whichever item is chosen.
        Dim VarHrEmployee As HrEmployee = CType(View.CurrentObject, HrEmployee)
        Dim CurrentEmployee As String = VarHrEmployee.Oid.ToString
        If e.SelectedChoiceActionItem.Data = 24 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TotalLoans"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 25 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "StopPeriodLoansReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 26 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "CurrentLoansReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 27 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "DetailsOfLoans"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 29 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "PeriodLoansPaymentReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 30 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "PeriodLoansPaymentDetailReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 31 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "LoanForm"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("HrEmployee = '" & CurrentEmployee & "'"))
        End If
    End Sub

    ''' <summary>
    ''' Salary reports for the selected salary header. Some choices filter by the header's Oid and
    ''' some by its month. Choices 33, 35, 36, 41, 61 and 51 open without criteria.
    ''' </summary>
    Private Sub SalaryReports_Execute(ByVal sender As System.Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim newObjectSpace = Application.ObjectSpaceProvider.CreateObjectSpace()
        ' The current object must be an EmployeeSalaryH. Its Oid and SalaryMonth feed the criteria
        ' strings below.
        Dim VarEmployeeSalaryH As EmployeeSalaryH = CType(View.CurrentObject, EmployeeSalaryH)
        Dim salaryHeaders = newObjectSpace.GetObjects(Of EmployeeSalaryH)()
        newObjectSpace.Dispose()

        ' SalaryMonth is copied to an Integer so it can be concatenated into the item 37 criteria
        ' as a number.
        Dim tmpMonth As Integer = VarEmployeeSalaryH.SalaryMonth
        If e.SelectedChoiceActionItem.Data = 32 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesSalaryDetail"))
            ' Filters the detail report to rows whose EmployeeSalaryH matches the selected header.
            ' For example, header Oid text H gives "EmployeeSalaryH = 'H'".
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("EmployeeSalaryH = '" & VarEmployeeSalaryH.Oid.ToString & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 37 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TotalSalaryDetails"))
            ' The month is inserted unquoted, so it is compared as a number. For example, tmpMonth
            ' 3 gives "SalaryMonth = 3", which selects rows from every header with that month, not
            ' only the current one.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("SalaryMonth = " & tmpMonth))
        ElseIf e.SelectedChoiceActionItem.Data = 33 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "SalarySlipReportForDepartment"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 36 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "SalarySlipReportForSubDepartment"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 35 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "SalarySlipReportForEmployee"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 38 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TotalSalaryReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("EmployeeSalaryH = '" & VarEmployeeSalaryH.Oid.ToString & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 39 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "MonthlyVariablesReport"))
            ' Here the month is inserted inside quotes, so it is parsed as a string constant. For
            ' example, month 3 gives "SalaryMonth='3'", unlike the numeric form used for item 37.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("SalaryMonth='" & VarEmployeeSalaryH.SalaryMonth.ToString & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 41 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeAccountReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 61 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "StopSalaryForEmployeesReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 59 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "Tax"))
            ' Items 59 and 52, like 32 and 38, are scoped to the selected salary header through
            ' its Oid rather than its month.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("EmployeeSalaryH = '" & VarEmployeeSalaryH.Oid.ToString & "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 51 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "InsuranceReport"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 52 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "HealthInsuranceToDirectorate"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("EmployeeSalaryH = '" & VarEmployeeSalaryH.Oid.ToString & "'"))
        End If

    End Sub

    ''' <summary>
    ''' End-of-service reports. Item 44 lists all employees without criteria, and item 45 opens the
    ''' form for the selected gratuity record.
    ''' </summary>
    Private Sub EndOfServiceReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        ' The cast runs before the Data check, so both items need an EndOfServiceGratuity as the
        ' current object.
        Dim VarEndOfServiceGratuity As EndOfServiceGratuity = CType(View.CurrentObject, EndOfServiceGratuity)

        If e.SelectedChoiceActionItem.Data = 44 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EndOfServiceReportForEmployees"))
            Frame.GetController(Of ReportServiceController).ShowPreview(report)
        ElseIf e.SelectedChoiceActionItem.Data = 45 Then
            Dim report As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeEndServiceForm"))
            ' The form is filtered on a property named EndServiceOid. For example, Oid text G
            ' gives "EndServiceOid = 'G'", so the report's data must expose that member.
            Frame.GetController(Of ReportServiceController).ShowPreview(report, CriteriaOperator.Parse("EndServiceOid = '" & VarEndOfServiceGratuity.Oid.ToString & "'"))
        End If
    End Sub

End Class
