' Opens stored reports in preview from the choices of several single-choice actions on this view
' controller. Each handler compares the chosen item's Data value against fixed numbers, looks up a
' ReportData record by its Name in the controller's object space, and passes that record to the
' frame's ReportServiceController for preview. Handlers that work on one record turn the current
' object's Oid into text and build a criteria string, so the preview shows only rows tied to that
' record. The other handlers preview the report unfiltered. Choices that match no branch do
' nothing, and the handlers share no state beyond the view, object space and frame.
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base.General
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp.Reports


Partial Public Class HrReportsView
    Inherits DevExpress.ExpressApp.ViewController

    ''' <summary>
    ''' Handles the retirement choices. The current object must be an HrEmployee, because it is cast
    ''' and its Oid is read before any choice is checked. That read happens even for choices 48 and
    ''' 49, which never use the Oid.
    ''' </summary>
    Private Sub RetirementReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        ' Data is typed as Object, so its comparison with a number is resolved at run time. A
        ' choice whose Data matches none of 47 to 50 falls through and shows nothing.
        If e.SelectedChoiceActionItem.Data = 47 Then
            '  ‘Á—Ì— œ›⁄«  ‰Ê«„Ì” œ—Ê—ÊÂ«
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "RetirementBalanceReport"))
            ' The criteria compares each report row's HrEmployee reference with the quoted Oid
            ' text. For an Oid of 12 the string becomes HrEmployee = '12', so only that employee's
            ' rows are printed.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 48 Then
            '   ’ÊÌ— «—“‘ Ê—” ‰Ê«„Ì ÿ«Ã „⁄«·    „ŸÂÌ—Â«
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "RetirementFundReport"))
            ' With no criteria the report runs over all of its data, whichever employee is
            ' selected.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 49 Then
            '  ’ÊÌ— «—“‘ Ê—” ‰Ê«„Ì ÿ«Ã „⁄«·    ð ‰ Ê— »«‰ﬂÌ
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "RetirementFundReportForBank"))
            ' This is the same unfiltered preview as choice 48; only the stored report looked up
            ' by name differs.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 50 Then
            ' ’ÊÌ— «—“‘ Ê—” ‰Ê«„Ì ÿ«Ã „⁄«· Ê«Õœ
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeRetirementFundReport"))
            ' Like choice 47, this filters on HrEmployee, so the fund report covers only the
            ' current employee.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        End If
    End Sub
    ''' <summary>
    ''' Handles the employee report choices. Choices 53, 72, 73 and 74 filter on oid, the key of the
    ''' report's own rows. Choice 71 filters related rows by their HrEmployee reference. Choices 54
    ''' and 75 show every row.
    ''' </summary>
    Private Sub EmployeesReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        If e.SelectedChoiceActionItem.Data = 53 Then
            ' ’ÊÌ— ÕﬂÃ  ‘‰«”«Ì« 

            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesInformationReport"))
            ' This criteria targets the report's own rows by key, so it matches a single row only
            ' when the report's data source is employee records.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        ElseIf e.SelectedChoiceActionItem.Data = 54 Then
            '  ÃœÌœ «” Œœ«„« 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "NewEmployeesReport"))
            ' No filter is passed, so which employees appear depends only on the report's own data
            ' source.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 71 Then
            ' …”Â—Ê«‰ ÂÞ«œ «À
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "FamilyInformationReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 72 Then
            ' The three card choices differ only in the report name they look up; each keeps the
            ' same oid filter.
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard1"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        ElseIf e.SelectedChoiceActionItem.Data = 73 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard2"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 74 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard3"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 75 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TenureEmployeesReports"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        End If
    End Sub
    ''' <summary>
    ''' Only choice 60 is handled. The employee cast and Oid read still run first, so the current
    ''' object must be an HrEmployee.
    ''' </summary>
    Private Sub ProductivityReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        If e.SelectedChoiceActionItem.Data = 60 Then

            ' ’ÊÌ— «‰ Ã«ÌÌ…

            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesProductivityReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        End If
    End Sub
    ''' <summary>
    ''' Runs on a voucher view. Only choice 57 reads the voucher's bank (a treasurer voucher has
    ''' none).
    ''' </summary>
    Private Sub SalaryTransferReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        ' The voucher is cast for every choice but is read only inside branch 57. Choices 58 and 1
        ' preview all rows, whichever voucher is selected.
        Dim currentVoucher As Voucher = View.CurrentObject
        If e.SelectedChoiceActionItem.Data = 57 Then
            Dim CurrentOid As String = currentVoucher.Bank.Oid.ToString()
            ' ⁄ÿÌ… ›Ê—„«  € ÌÌ— «·—Ê« »
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "BankVoucherExcel"))
            ' The filter follows Voucher.Bank on each report row, so it keeps every row whose
            ' voucher uses the same bank, not just the current voucher's rows. For example, two
            ' vouchers paid through one bank both appear.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("Voucher.Bank = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 58 Then
            '   ⁄ÿÌ… ›Ê—„«  € ÌÌ— «·—Ê« » “Ê” sÂ„
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "BankVoucherExcelWithBankBranchNumber"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)

        ElseIf e.SelectedChoiceActionItem.Data = 1 Then
            ' ﬂ‘Ê› —« » 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "BankSalaryReport"))
            ' Each handler sees only its own action's items, so a number such as 1 here does not
            ' have to differ from numbers used in other actions.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)

        End If

    End Sub
    ''' <summary>
    ''' Reads nothing from the view, so it works with or without a current object. Choice 76
    ''' previews the allowance report over all of its data.
    ''' </summary>
    Private Sub AllowanceReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 76 Then
            ' ﬂ‘Ê› Ê”‘—Ê÷Ì

            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeAllowances"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)

        End If
    End Sub
    ''' <summary>
    ''' Choice 77 shows every employee's saving fund rows, while choice 78 shows only the current
    ''' employee's rows through the HrEmployee filter. Both need a current HrEmployee, because the
    ''' Oid is read first.
    ''' </summary>
    Private Sub SavingFundReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        If e.SelectedChoiceActionItem.Data = 77 Then
            ' ﬂ‘Ê› ’‰«œÌﬁ «·«œŒ«— ··„ÊŸ›Ì‰

            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "SavingFundForEmployees"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 78 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "SavingFundForEmployee"))
            ' For an Oid of 12 the criteria reads HrEmployee = '12', so the single-employee layout
            ' receives only that employee's fund rows.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        End If


    End Sub
    ''' <summary>
    ''' Takes nothing from the view, so it runs with or without a selected object. Only choice 11
    ''' does anything.
    ''' </summary>
    Private Sub EmployeePlanReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 11 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeWorkingPlan"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        End If
    End Sub
    ''' <summary>
    ''' Like the plan handler, only choice 79 is mapped, and it previews the leave form unfiltered.
    ''' </summary>
    Private Sub LeaveReports_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        If e.SelectedChoiceActionItem.Data = 79 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "LeaveForm"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)

        End If

    End Sub
    ''' <summary>
    ''' Maps the same choices to the same reports and filters as EmployeesReports. A change to one
    ''' of these two mappings must be copied to the other to keep both actions alike.
    ''' </summary>
    Private Sub EmployeesReports1_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        If e.SelectedChoiceActionItem.Data = 53 Then
            ' ’ÊÌ— ÕﬂÃ  ‘‰«”«Ì« 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesInformationReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        ElseIf e.SelectedChoiceActionItem.Data = 54 Then
            '  ÃœÌœ «” Œœ«„« 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "NewEmployeesReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 71 Then
            ' …”Â—Ê«‰ ÂÞ«œ «À
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "FamilyInformationReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 72 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard1"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        ElseIf e.SelectedChoiceActionItem.Data = 73 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard2"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 74 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard3"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 75 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TenureEmployeesReports"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        End If

    End Sub
    ''' <summary>
    ''' Uses the same choice numbers as the other two employee handlers, with one difference in
    ''' choice 53.
    ''' </summary>
    Private Sub EmployeesReports2_Execute(ByVal sender As Object, ByVal e As DevExpress.ExpressApp.Actions.SingleChoiceActionExecuteEventArgs)
        Dim currentEmployee As HrEmployee = View.CurrentObject
        Dim CurrentOid As String = currentEmployee.Oid.ToString()
        If e.SelectedChoiceActionItem.Data = 53 Then
            ' ’ÊÌ— ÕﬂÃ  ‘‰«”«Ì« 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeesInformationReport"))
            ' No criteria is passed here, so the information report lists all employees. The same
            ' choice in EmployeesReports and EmployeesReports1 shows only the current one.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)

        ElseIf e.SelectedChoiceActionItem.Data = 54 Then
            '  ÃœÌœ «” Œœ«„« 
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "NewEmployeesReport"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        ElseIf e.SelectedChoiceActionItem.Data = 71 Then
            ' …”Â—Ê«‰ ÂÞ«œ «À
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "FamilyInformationReport"))
            ' As in the other employee handlers, family rows are narrowed through their HrEmployee
            ' reference rather than by oid.
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("HrEmployee = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 72 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard1"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))

        ElseIf e.SelectedChoiceActionItem.Data = 73 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard2"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 74 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "EmployeeCard3"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd, CriteriaOperator.Parse("oid = '" + CurrentOid + "'"))
        ElseIf e.SelectedChoiceActionItem.Data = 75 Then
            Dim rd As ReportData = ObjectSpace.FindObject(Of ReportData)(New BinaryOperator("Name", "TenureEmployeesReports"))
            Frame.GetController(Of ReportServiceController)().ShowPreview(rd)
        End If
    End Sub
End Class
