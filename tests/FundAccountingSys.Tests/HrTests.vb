' Tests the employee loan header and payment pair, and the HR reports stored in a catalog. The
' loan tests build an EmployeeLoanH with EmployeeLoanD payments in a fresh TestDatabase session.
' They check that a payment's PayAmount is cut so TotalPayments never passes LoanAmount, and that
' Paid turns on when the two meet. The report tests share one HrCatalog whose constructor runs the
' HR Updater and commits. Preview then opens a detail view in a frame, executes one menu choice
' and returns the lines PreviewWindow recorded.
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Reports
Imports DevExpress.Xpo
Imports DevExpress.XtraPrinting.Native
Imports HR
Imports Xunit

Public Class HrLoanTests
    <Fact>
    Public Sub PaymentsAreCappedAtTheRemainderAndTheLoanIsPaidWhenTheyReachIt()
        ' Each loan test gets its own TestDatabase, so no loan or payment from another test can
        ' count in the totals.
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim loan As New EmployeeLoanH(uow) With {.LoanAmount = 1000}
        ' The header is committed before any payment here, while the second test never commits it,
        ' so both a saved and an unsaved header are covered.
        uow.CommitChanges()
        Dim first As New EmployeeLoanD(uow) With {.EmployeeLoanH = loan}
        first.PayAmount = 600
        Assert.Equal(600.0, loan.TotalPayments)
        Assert.False(loan.Paid)

        Dim second As New EmployeeLoanD(uow) With {.EmployeeLoanH = loan}
        ' 600 of 1000 is already paid, which leaves 400. The 700 asked for is cut to 400, and the
        ' total lands exactly on 1000, which sets Paid.
        second.PayAmount = 700
        Assert.Equal(400.0, second.PayAmount)
        Assert.Equal(1000.0, loan.TotalPayments)
        Assert.True(loan.Paid)
    End Sub

    <Fact>
    Public Sub APaymentIsAddedToALoanNotYetSavedAndRaisingItIsCappedOnlyAtTheLoanAmount()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim loan As New EmployeeLoanH(uow) With {.LoanAmount = 1000}
        Dim payment As New EmployeeLoanD(uow) With {.EmployeeLoanH = loan}
        ' Raising the same payment from 600 to 800 leaves the total at 800, not 1400. The old
        ' amount is replaced, and 800 is within the 1000 loan, so nothing is cut.
        payment.PayAmount = 600
        payment.PayAmount = 800
        Assert.Equal(800.0, payment.PayAmount)
        Assert.Equal(800.0, loan.TotalPayments)
    End Sub
End Class

Public Class HrStoredReportsTests
    Private ReadOnly hr As New HrCatalog()

    ''' <summary>The catalog's stored reports, as the framework commits what the updater made.</summary>
    Public Sub New()
        ' The updater writes the stored reports into this object space; they reach the catalog
        ' only through the CommitChanges that follows.
        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        Call New Updater(os, New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
        os.CommitChanges()
    End Sub

    ''' <summary>Runs a choice of a report menu on a detail view of the object and returns what the preview listed.</summary>
    Private Function Preview(ByVal controller As ViewController, ByVal actionId As String, ByVal obj As Object, ByVal item As ChoiceActionItem) As IList(Of String)
        ' The frame carries the controller under test together with a ReportServiceController.
        Dim frame As New Frame(hr.App, TemplateContext.View, controller, New ReportServiceController())
        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        ' GetObject brings the caller's object into this new object space, so the view works on a
        ' copy of its own.
        frame.SetView(hr.App.CreateDetailView(os, os.GetObject(obj)))
        ' The list is compared by reference, so a preview that produced a new list is told apart
        ' from no preview at all, even when the lines are equal.
        Dim before As IList(Of String) = PreviewWindow.LastLines
        CType(controller.Actions(actionId), SingleChoiceAction).DoExecute(item)
        PreviewWindow.CloseAll()
        Assert.False(before Is PreviewWindow.LastLines, "no report for " & item.Caption)
        Return PreviewWindow.LastLines
    End Function

    Private Shared Function Leaves(ByVal items As ChoiceActionItemCollection) As List(Of ChoiceActionItem)
        Dim all As New List(Of ChoiceActionItem)
        For Each item As ChoiceActionItem In items
            ' A choice that has sub-items is a header and is walked into; only childless choices
            ' are collected, depth first and in menu order.
            If item.Items.Count = 0 Then all.Add(item) Else all.AddRange(Leaves(item.Items))
        Next
        Return all
    End Function

    <Fact>
    Public Sub EveryChoiceOfTheHrReportsMenuOpensItsStoredReportAndTheDueLoansListTheLoan()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' An approved loan of 1000 with an installment of 300 due today, so the due loans report
        ' has a row to list for the employee.
        Dim loan As New EmployeeLoanH(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .LoanAmount = 1000, .InstallmentAmount = 300, .LoanInstallmentDate = Date.Today, .Status = EmployeeLoanH.LoanStatusList.Approved}
        uow.CommitChanges()
        ' the choices with a report number; the headers (choice 29) come with a new catalog's script, not with HR's updater
        For Each item In Leaves(CType(New HrReportsView().Actions("HrReports"), SingleChoiceAction).Items).Where(Function(i) i.Data IsNot Nothing AndAlso CStr(i.Data) <> "29")
            Dim lines As IList(Of String) = Preview(New HrReportsView(), "HrReports", hr.Sara, item)
            Assert.DoesNotContain(lines, Function(l) l.Contains("error"))
            ' Only choice "5" is checked for content: the employee's line must carry the loan
            ' amount 1,000.00 and the installment 300.00.
            If CStr(item.Data) = "5" Then Assert.Contains(lines, Function(l) l.Contains("Sara") AndAlso l.Contains("1,000.00") AndAlso l.Contains("300.00"))
        Next
    End Sub

    <Fact>
    Public Sub TheSalarySlipChoiceShowsTheItemsOfTheEmployeesLastSalaryLine()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' The employee is flagged for a printed slip before an EmployeeSalaryH is created with its
        ' defaults; the assertions read that run's SalaryMonth.
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).PrintSalarySlip = True
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        Dim controller As New ApprovedCalSalary()
        ' Single demands exactly one choice with Data "1" and fails if there are none or several.
        Dim lines As IList(Of String) = Preview(controller, "ShowReport", hr.Ahmad, CType(controller.Actions("ShowReport"), SingleChoiceAction).Items.Cast(Of ChoiceActionItem)().Single(Function(i) CStr(i.Data) = "1"))
        Assert.Contains(lines, Function(l) l.Contains("Ahmad") AndAlso l.Contains(CStr(run.SalaryMonth)))
        Assert.Contains(lines, Function(l) l.Contains("الراتب الأساسي") AndAlso l.Contains("Amount: 3,000.00"))
        Assert.Contains(lines, Function(l) l.Contains("TotalSalary: 3,000.00") AndAlso l.Contains("NetSalary: 3,000.00"))
    End Sub
End Class
