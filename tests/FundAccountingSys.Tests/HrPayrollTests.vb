' Builds a fresh HR database for each test through HrCatalog. It creates the schema, runs HR's
' updater scripts, gives the test user a supervisor role, and stores one currency and two
' employees on fixed salaries of 3000 and 2000. Each test then stores its own objects in a
' UnitOfWork and commits them. It drives the program either by running a controller's action in a
' frame over a detail or list view, or by calling the stored procedures that the program's buttons
' call. Results are read back through new sessions, so only what was committed is checked.
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Actions
Imports DevExpress.ExpressApp.Win
Imports DevExpress.ExpressApp.Xpo
Imports DevExpress.Xpo
Imports DevExpress.XtraPrinting.Native
Imports HR
Imports Xunit

''' <summary>
''' A catalog on the SQL Server stand-in with HR's tables and the SQL objects HR's updater installs
''' from its scripts folder (a copy: the updater deletes each script it ran), a user in
''' a supervisor role, the HR currency and two employees at work.
''' </summary>
Friend Class HrCatalog
    ''' <summary>
    ''' Built with onServer:=True; the tests here that touch only persistent classes build a plain
    ''' TestDatabase() instead.
    ''' </summary>
    Public ReadOnly Db As New TestDatabase(onServer:=True)
    ''' <summary>
    ''' The application is never started: it only supplies the views that Show and the list-view
    ''' test create, and the security given to it below.
    ''' </summary>
    Public ReadOnly App As New WinApplication()
    ''' <summary>
    ''' Both employees belong to the constructor's own UnitOfWork, so tests use them only through
    ''' their Oid (GetObjectByKey in the test's own session) or by handing them to Show, which
    ''' brings them into the view's object space.
    ''' </summary>
    Public Ahmad As HrEmployee, Sara As HrEmployee

    Public Sub New()
        ' The tables must exist before the updater runs, because its scripts create SQL objects
        ' over them; the schema is built from HR's module assembly.
        Db.NewSession().UpdateSchema(GetType(HRModule).Assembly)
        ' The folder name is a GUID without dashes, so catalogs built by different tests never
        ' share, or empty, each other's copy of the scripts.
        Dim work As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' HR's own scripts folder (the program's start in other tests runs the updater in this bin).
        Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "HR", "src", "scripts"), IO.Path.Combine(work, "scripts"))
        ' The copy sits at work\scripts, and the current directory points at work only for the
        ' updater's run; the Finally restores it even when the updater throws, so later tests
        ' don't resolve relative paths inside the temporary folder.
        Dim previous As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = work
        Try
            ' Only the after-schema step is run; Version(1, 0) is the current database version
            ' handed to the updater.
            Call New Updater(Db.NewObjectSpace(), New Version(1, 0)).UpdateDatabaseAfterUpdateSchema()
        Finally
            Environment.CurrentDirectory = previous
        End Try
        ' Frames and views created through App check their permissions against Db.User with this
        ' security.
        App.Security = Db.Security
        ' The supervisor role lets every action in these tests run without type-by-type
        ' permissions; the role is made in the user's own session and committed there.
        Db.User.Roles.Add(New FundAccountingSys.Module.ExtendedSecurityRole(Db.User.Session) With {.Name = "HR", .IsSupervisor = True})
        Db.User.Session.CommitTransaction()

        Dim uow As UnitOfWork = Db.NewSession()
        ' Marked as HR's default currency, with both rates at 1, so a conversion by these rates
        ' leaves salaries at the amounts asserted. Several tests fetch it with FindObject(Of
        ' tblCurrency)(Nothing), which relies on it being the only currency stored.
        Dim currency As New tblCurrency(uow) With {.NativeName = "Dinar", .HrDefaultCurrency = True, .HrCurrencyRate = 1, .CurrencyRate = 1}
        uow.CommitChanges()
        ' These two salaries are the base of most figures below. For example, a 250 bonus gives
        ' 3000 + 250 = 3250, and a 300 loan installment gives 2000 − 300 = 1700.
        Ahmad = New HrEmployee(uow) With {.CardNo = "101", .NativeName = "Ahmad", .SalaryType = HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 3000}
        Sara = New HrEmployee(uow) With {.CardNo = "102", .NativeName = "Sara", .SalaryType = HrEmployee.SalaryTypeList.FixedSalary, .SalaryAmount = 2000}
        uow.CommitChanges()
    End Sub

    ''' <summary>The controller in a frame on a detail view of the object, as the program shows it.</summary>
    Public Function Show(Of T As Controller)(ByVal controller As T, ByVal os As IObjectSpace, ByVal obj As Object) As T
        ' Passing the controller to the Frame registers it, and SetView activates it on a new
        ' detail view. os.GetObject first brings the object into os, so whatever the action
        ' changes sits in os and is stored only if the action or the caller commits os.
        Dim frame As New Frame(App, TemplateContext.View, controller)
        frame.SetView(App.CreateDetailView(os, os.GetObject(obj)))
        Return controller
    End Function

    Public Shared Sub Run(ByVal controller As Controller, ByVal actionId As String)
        ' DoExecute raises the action's Execute as a click would; the cast means actionId must
        ' name a SimpleAction of that controller.
        CType(controller.Actions(actionId), SimpleAction).DoExecute()
    End Sub

    ''' <summary>The salary line of an employee in a fresh session.</summary>
    Public Function Line(ByVal employee As HrEmployee) As EmployeeSalaryD
        ' A new session on each call, so the line is read as stored rather than from a session's
        ' cache; FindObject gives Nothing when the employee has no line, which the cancellation
        ' test checks.
        Return Db.NewSession().FindObject(Of EmployeeSalaryD)(CriteriaOperator.Parse("HrEmployee.Oid = ?", employee.Oid))
    End Function
End Class

''' <summary>
''' Each test builds its own HrCatalog and with it a new TestDatabase, so no stored object passes
''' from one test to another.
''' </summary>
Public Class HrSalaryTests
    <Fact>
    Public Sub ASalaryRunCalculatesEachLineFromSalaryBonusesAndLoansAndApprovingItPaysTheInstallments()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim kind As New BonusesAndDeductionsKind(uow) With {.NativeName = "Bonus", .AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.TotalPlus}
        uow.CommitChanges()
        Dim bonus As New EmployeeBonusesAndDeductions(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .BonusesAndDeductionsKind = kind, .DueDate = Date.Today, .Amount = 250}
        Dim loan As New EmployeeLoanH(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .LoanAmount = 1000, .InstallmentAmount = 300, .LoanInstallmentDate = Date.Today, .Status = EmployeeLoanH.LoanStatusList.Approved}
        uow.CommitChanges()
        ' No salary line is created directly; storing the EmployeeSalaryH is what makes the lines
        ' that hr.Line finds right after this commit.
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()

        ' Employee 101: basic 3000 plus the TotalPlus bonus of 250 gives the net of 3250.
        Assert.Equal(3000.0, hr.Line(hr.Ahmad).BasicSalary)
        Assert.Equal(250.0, hr.Line(hr.Ahmad).Bonuses)
        Assert.Equal(3250.0, hr.Line(hr.Ahmad).NetSalary)
        ' Employee 102's approved loan takes its 300 installment, not the 1000 lent, so the net is
        ' 2000 − 300 = 1700.
        Assert.Equal(300.0, hr.Line(hr.Sara).CurrentLoans)
        Assert.Equal(1700.0, hr.Line(hr.Sara).NetSalary)

        Dim approval As ApprovedCalSalary = hr.Show(New ApprovedCalSalary(), hr.Db.NewObjectSpace(), run)
        ' Approval runs on the run as shown in a detail view of a new object space. Afterwards the
        ' run is approved and open for a new calculation, the loan shows 300 paid, and the bonus
        ' carries the run's SalaryMonth.
        HrCatalog.Run(approval, "ApproveLastCalculation")
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.True(check.GetObjectByKey(Of EmployeeSalaryH)(run.Oid).Approved)
        Assert.True(check.GetObjectByKey(Of EmployeeSalaryH)(run.Oid).AllowCNew)
        Assert.Equal(300.0, check.GetObjectByKey(Of EmployeeLoanH)(loan.Oid).TotalLoansPayments)
        ' CLng puts the bonus's month in Long, so Assert.Equal compares the two values in one
        ' type.
        Assert.Equal(run.SalaryMonth, CLng(check.GetObjectByKey(Of EmployeeBonusesAndDeductions)(bonus.Oid).SalaryMonth))
    End Sub

    <Fact>
    Public Sub TheTotalSalaryReportListsEachEmployeesItemsUnderTheirNames()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim kind As New BonusesAndDeductionsKind(uow) With {.NativeName = "Bonus", .AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.TotalPlus}
        uow.CommitChanges()
        Dim bonus As New EmployeeBonusesAndDeductions(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .BonusesAndDeductionsKind = kind, .DueDate = Date.Today, .Amount = 250}
        uow.CommitChanges()
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()

        ' The report's preview is closed at once by PreviewWindow.CloseAll, and LastLines then
        ' gives its text as lines with "|" between cells, which the checks below search.
        HrCatalog.Run(hr.Show(New ApprovedCalSalary(), hr.Db.NewObjectSpace(), run), "ReportOfTotalSalary")
        PreviewWindow.CloseAll()
        Dim lines As IList(Of String) = PreviewWindow.LastLines
        ' The heading line holds the basic-salary caption and, as a column of its own, the name of
        ' the bonus kind.
        Assert.Contains(lines, Function(l) l.Contains("الراتب الأساسي") AndAlso l.Contains("Bonus"))
        ' The pipes around 250 keep it from matching inside 3250, so this proves the bonus stands
        ' in its own cell next to basic 3000 and total 3250.
        Assert.Contains(lines, Function(l) l.Contains("Ahmad") AndAlso l.Contains("3000") AndAlso l.Contains("| 250 ") AndAlso l.Contains("3250"))
        Assert.Contains(lines, Function(l) l.Contains("Sara") AndAlso l.Contains("| 2000 |"))
    End Sub

    <Fact>
    Public Sub CancellingAnUnapprovedRunRemovesItsLinesAndReleasesItsBonusesAndInstallments()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' NetMinus takes the 100 from the net, which is why the line below shows 3000 − 100 =
        ' 2900.
        Dim kind As New BonusesAndDeductionsKind(uow) With {.NativeName = "Deduction", .AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.NetMinus}
        uow.CommitChanges()
        Dim deduction As New EmployeeBonusesAndDeductions(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .BonusesAndDeductionsKind = kind, .DueDate = Date.Today, .Amount = 100}
        Dim loan As New EmployeeLoanH(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .LoanAmount = 1000, .InstallmentAmount = 300, .LoanInstallmentDate = Date.Today, .Status = EmployeeLoanH.LoanStatusList.Approved}
        uow.CommitChanges()
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        Assert.Equal(2900.0, hr.Line(hr.Ahmad).NetSalary)

        ' Cancelling the unapproved run deletes its lines and the run itself. It resets the
        ' deduction's SalaryMonth to 0 and leaves employee 102's loan with no installment rows.
        HrCatalog.Run(hr.Show(New ApprovedCalSalary(), hr.Db.NewObjectSpace(), run), "CancelCalculatedSalary")
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Null(hr.Line(hr.Ahmad))
        Assert.Null(check.GetObjectByKey(Of EmployeeSalaryH)(run.Oid))
        Assert.Equal(0L, CLng(check.GetObjectByKey(Of EmployeeBonusesAndDeductions)(deduction.Oid).SalaryMonth))
        Assert.Equal(0, check.GetObjectByKey(Of EmployeeLoanH)(loan.Oid).EmployeeLoanDs.Count)
    End Sub

    <Fact>
    Public Sub AVoucherPaysTheRunsLinesOfItsBankApprovingItRecordsThePaymentAndTheObligationTotalsTheLines()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim bank As New tblBank(uow) With {.BankNativeName = "Arab Bank"}
        Dim account As New tblAccount(uow) With {.NativeName = "Salaries"}
        Dim fund As New tblFund(uow) With {.NativeName = "General"}
        Dim center As New tblCostCenter(uow) With {.CostCenterNativeName = "Admin"}
        Dim activity As New tblActivity(uow) With {.NativeName = "Operations"}
        ' Both employees get the same bank, account, fund, cost center and activity, so the
        ' obligation made from their lines ends up with a single detail row.
        For Each e As HrEmployee In New HrEmployee() {uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid)}
            e.Bank = bank
            e.tblAccount = account
            e.tblFund = fund
            e.tblCostCenter = center
            e.tblActivity = activity
        Next
        uow.CommitChanges()
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' The run is approved before any voucher is made for it.
        HrCatalog.Run(hr.Show(New ApprovedCalSalary(), hr.Db.NewObjectSpace(), run), "ApproveLastCalculation")

        ' A RatioOfSalary voucher at 50 pays half of each of the run's lines for this bank. Half
        ' of 3000 + 2000 = 5000 gives 2500 in all, and half of 3000 gives 1500 for employee 101.
        Dim voucher As New Voucher(uow) With {.EmployeeSalaryH = run, .Bank = bank, .SalaryCurrency = run.Currency, .VoucherType = Voucher.VoucherTypeList.RatioOfSalary, .SalaryRatio = 50}
        uow.CommitChanges()
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(2500.0, check.GetObjectByKey(Of Voucher)(voucher.Oid).SumSalary)
        Assert.Equal(1500.0, check.GetObjectByKey(Of Voucher)(voucher.Oid).VoucherDetails.First(Function(d) d.Employee.Oid = hr.Ahmad.Oid).PaidEmployeeSalary)

        ' What Approved Bank Voucher and Create Auto Salary Obligation run.
        uow.ExecuteSproc("ApprovedBankVoucher", New OperandValue(voucher.Oid))
        ' The voucher is approved first, then the obligation is created from the run. Employee
        ' 102's line then carries the 1000 paid on it, half of 2000.
        uow.ExecuteSproc("CreateAutoSalaryObligation", New OperandValue(run.Oid))
        Assert.Equal(1000.0, hr.Line(hr.Sara).VoucherAmount)
        Dim obligation As tblObligationsH = hr.Db.NewSession().FindObject(Of tblObligationsH)(Nothing)
        ' The obligation totals the lines' full 5000, not the 2500 paid by the voucher, on the one
        ' account both employees share.
        Assert.Equal(5000.0, obligation.AmountDrTotal)
        Assert.Equal(1, obligation.tblObligationsDs.Count)
        Assert.Equal(account.Oid, obligation.tblObligationsDs(0).tblAccount.Oid)
        Assert.True(hr.Db.NewSession().GetObjectByKey(Of EmployeeSalaryH)(run.Oid).ObligationCreated)
    End Sub

    <Fact>
    Public Sub TheManagedTimeCardsOfTheMonthCountInItsSalary()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' NumberOfMonthDays and AvgHoursRequired are the divisors behind the day and hour rates
        ' worked out below.
        Dim period As New WorkPeriod(uow) With {.Name = "Day", .NumberOfMonthDays = 30, .AvgHoursRequired = 8}
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).WorkPeriod = period
        ' Three cards on the same day: one to be deducted as an absent day, one with 120 overtime
        ' minutes and one with 60 lost minutes.
        Dim absent As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .DateOfIn = Date.Today, .DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay}
        Dim overtime As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .DateOfIn = Date.Today, .DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay, .TotalOvertimeMinutes = 120}
        Dim late As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .DateOfIn = Date.Today, .DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay, .TotalLossTimeMinutes = 60}
        uow.CommitChanges()
        ' Each action marks its card for salary. The run is created only after all three, so its
        ' calculation sees them.
        HrCatalog.Run(hr.Show(New ManageAbsenceDaysController(), hr.Db.NewObjectSpace(), absent), "DeductFromSalary")
        HrCatalog.Run(hr.Show(New ManageOvertimeAndLossTime(), hr.Db.NewObjectSpace(), overtime), "AddAsOvertime")
        HrCatalog.Run(hr.Show(New ManageOvertimeAndLossTime(), hr.Db.NewObjectSpace(), late), "AddAsLossTime")

        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' A day is 3000 / 30 = 100 and an hour 100 / 8 = 12.5: one day and an hour deducted, two
        ' hours added.
        Assert.Equal(112.5, hr.Line(hr.Ahmad).Deductions)
        ' 120 overtime minutes are two hours of 12.5, which makes 25. The net is 3000 − 112.5 + 25
        ' = 2912.5.
        Assert.Equal(25.0, hr.Line(hr.Ahmad).Bonuses)
        Assert.Equal(2912.5, hr.Line(hr.Ahmad).NetSalary)
    End Sub

    <Fact>
    Public Sub ALoanApprovedByTheSupervisorIsPaidByItsInstallmentInTheNextRun()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim kind As New LoanType(uow) With {.NativeName = "Personal"}
        ' No Status is given here; the status checked below comes from the supervisor's action.
        Dim loan As New EmployeeLoanH(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .LoanType = kind, .LoanAmount = 1000, .InstallmentAmount = 300, .LoanInstallmentDate = Date.Today}
        uow.CommitChanges()

        ' Approved Loan, then the view's Save.
        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        ' The action changes the loan in os only, so os.CommitChanges has to store it before the
        ' run reads the loans.
        HrCatalog.Run(hr.Show(New TempStopingLoans(), os, loan), "ApprovedLoan")
        os.CommitChanges()
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(EmployeeLoanH.LoanStatusList.Approved, check.GetObjectByKey(Of EmployeeLoanH)(loan.Oid).Status)
        Assert.True(check.GetObjectByKey(Of EmployeeLoanH)(loan.Oid).Approved)
        ' Made after the approval, the run takes the 300 installment: 2000 − 300 = 1700.
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        Assert.Equal(300.0, hr.Line(hr.Sara).CurrentLoans)
        Assert.Equal(1700.0, hr.Line(hr.Sara).NetSalary)
    End Sub

    <Fact>
    Public Sub ADayBasedBonusIsADayOfTheLastSalaryAndWithoutASalaryKeepsItsEnteredAmount()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' CalculateAmountDependOnDaysNumber ties the bonus amount to a day of the employee's last
        ' salary.
        Dim kind As New BonusesAndDeductionsKind(uow) With {.NativeName = "Daily", .AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.TotalPlus, .CalculateAmountDependOnDaysNumber = True}
        uow.CommitChanges()
        ' Before any salary run: the amount typed stays when the days change.
        Dim other As UnitOfWork = hr.Db.NewSession()
        ' Made in another session before any EmployeeSalaryH is stored, so there is no last salary
        ' to take a day of.
        Dim early As New EmployeeBonusesAndDeductions(other) With {.HrEmployee = other.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .BonusesAndDeductionsKind = other.GetObjectByKey(Of BonusesAndDeductionsKind)(kind.Oid), .Amount = 50}
        ' Changing the number of days leaves the typed 50 in place.
        early.Units = 2
        Assert.Equal(50.0, early.Amount)

        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        ' With the run stored, the amount becomes one day of the 3000 salary for the month of the
        ' bonus's DueDate. For example, it is 3000 / 30 = 100 in a 30-day month.
        Dim daily As New EmployeeBonusesAndDeductions(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .BonusesAndDeductionsKind = kind}
        Assert.Equal(3000.0 / Date.DaysInMonth(daily.DueDate.Year, daily.DueDate.Month), daily.Amount)
    End Sub

    <Fact>
    Public Sub TwoStatementsOpenedSideBySideGetNumbersOfTheirOwn()
        Dim db As New TestDatabase()
        ' Both statements are created before either session commits, as two windows opened at
        ' once. The commits still give them distinct serials, 1 and 2, in commit order.
        Dim first As UnitOfWork = db.NewSession(), second As UnitOfWork = db.NewSession()
        Dim a As New StatementOfAccount(first), b As New StatementOfAccount(second)
        first.CommitChanges()
        second.CommitChanges()
        Assert.Equal(New Long() {1, 2}, New Long() {a.SerialNo, b.SerialNo})
    End Sub
End Class

''' <summary>
''' The HR reports menu controller reads the licence plan of the stored GeneralSetting and keeps one
''' private flag for each group.
''' </summary>
Public Class HrReportMenuTests
    <Fact>
    Public Sub TheHrReportsGroupsOpenUnlessTheLicencePlanHidesThem()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' The plan hides LoanReports and shows PayrollReports; no entry names the time attendance
        ' reports.
        Dim plan As New LicenseProgramType(uow) With {.Name = "Basic"}
        Dim hidden As New LicenseProgramDescription(uow) With {.LicenseProgramType = plan, .NavigationName = "LoanReports", .Visible = False}
        Dim shown As New LicenseProgramDescription(uow) With {.LicenseProgramType = plan, .NavigationName = "PayrollReports", .Visible = True}
        ' The menu controller is shown on this setting, the holder of the plan.
        Dim setting As New GeneralSetting(uow) With {.SerialNo = 1, .LicenseSystemType = plan}
        uow.CommitChanges()

        Dim menu As HrReportsView = hr.Show(New HrReportsView(), hr.Db.NewObjectSpace(), setting)
        ' The flags are private instance fields read by reflection after Show activates the
        ' controller; a field renamed or removed makes GetField return Nothing and the call fail
        ' with a NullReferenceException.
        Dim flag As Func(Of String, Boolean) = Function(name) CBool(GetType(HrReportsView).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(menu))
        Assert.True(flag("canViewHrReports"))
        ' The time attendance group opens although the plan has no entry for it.
        Assert.True(flag("canViewTAReports"))
        Assert.False(flag("canViewLoanReports"))
    End Sub
End Class

''' <summary>
''' Bulk operations over many employees at once: bonuses, funds, allowances, promotions, plans and
''' the calendar.
''' </summary>
Public Class HrBulkTests
    <Fact>
    Public Sub TheBonusFormsValueGoesToTheTickedEmployeesAndBecomesTheirBonuses()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim kind As New BonusesAndDeductionsKind(uow) With {.NativeName = "Eid", .AllowanceType = BonusesAndDeductionsKind.AllowanceTypeList.TotalPlus}
        ' The form holds the value, kind, due date and note of a bonus for many employees; only
        ' employee 101 is ticked through Selected.
        Dim form As New TestObjectForBonus(uow) With {.Id = 1, .BonusValue = 75, .BonusKind = kind, .DueDate = Date.Today, .Notes = "Eid bonus"}
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).Selected = True
        uow.CommitChanges()

        ' AddBonus copies the form's 75 onto the BonusValue of each ticked employee, while the
        ' unticked employee stays at 0.
        HrCatalog.Run(hr.Show(New AddBonus2(), hr.Db.NewObjectSpace(), form), "AddBonus")
        Assert.Equal(75.0, hr.Db.NewSession().GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).BonusValue)
        Assert.Equal(0.0, hr.Db.NewSession().GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).BonusValue)

        ' The procedure turns each pending BonusValue into a bonus record carrying the form's
        ' note, then clears BonusValue to 0. That leaves one record, for employee 101.
        hr.Db.NewSession().ExecuteSproc("AddBounsesForEmps")
        Dim bonuses As New XPCollection(Of EmployeeBonusesAndDeductions)(hr.Db.NewSession())
        Assert.Equal(1, bonuses.Count)
        Assert.Equal(hr.Ahmad.Oid, bonuses(0).HrEmployee.Oid)
        Assert.Equal(75.0, bonuses(0).Amount)
        Assert.Equal("Eid bonus", bonuses(0).Note)
        Assert.Equal(0.0, hr.Db.NewSession().GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).BonusValue)
    End Sub

    <Fact>
    Public Sub AFundIsAddedToEveryEmployeeOnceAndStoppedForAll()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim fund As New EmployeeFundH(uow) With {.NativeName = "Social", .EmployeeFundType = EmployeeFundH.EmployeeFundTypeList.Ratio, .EmployeeFundRatio = 5}
        uow.CommitChanges()
        ' Called twice with the same fund, yet there is one active enrolment (FundStatus 0) for
        ' each employee, two in all, so the second call adds nothing.
        uow.ExecuteSproc("AddFundsForAllEmployee", New OperandValue(fund.Oid), New OperandValue(hr.Db.User.Oid))
        uow.ExecuteSproc("AddFundsForAllEmployee", New OperandValue(fund.Oid), New OperandValue(hr.Db.User.Oid))
        Assert.Equal(2, New XPCollection(Of EmployeeFunds)(hr.Db.NewSession(), CriteriaOperator.Parse("FundStatus = 0")).Count)

        ' Stopping moves both enrolments to FundStatus 1 instead of deleting them.
        uow.ExecuteSproc("StopFundForAllEmployee", New OperandValue(fund.Oid), New OperandValue(hr.Db.User.Oid))
        Assert.Equal(0, New XPCollection(Of EmployeeFunds)(hr.Db.NewSession(), CriteriaOperator.Parse("FundStatus = 0")).Count)
        Assert.Equal(2, New XPCollection(Of EmployeeFunds)(hr.Db.NewSession(), CriteriaOperator.Parse("FundStatus = 1")).Count)
    End Sub

    <Fact>
    Public Sub AnAllowanceGoesToTheCadresEmployeesPaidByTheCadreAndItsUpdateReachesThem()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim cadre As New Cadre(uow) With {.NativeName = "A", .SerialNo = 1}
        Dim header As New AllowanceH(uow) With {.NativeName = "Transport", .SerialNo = 1, .Cadre = cadre}
        ' A BasicPlus allowance of 200 in the catalog's currency, under a header tied to the
        ' cadre.
        Dim detail As New AllowanceD(uow) With {.NativeName = "Transport allowance", .SerialNo = 1, .AllowanceH = header, .AllowanceValue = 200,
                                                 .AllowanceType = AllowanceD.AllowanceTypeList.BasicPlus, .Currency = uow.FindObject(Of tblCurrency)(Nothing)}
        uow.CommitChanges()
        Dim ahmad As HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)
        ahmad.Cadre = cadre
        ' Only employee 101 is paid by the cadre. Employee 102 belongs to it but keeps a fixed
        ' salary, and the check below shows the allowance goes to 101 alone.
        ahmad.SalaryType = HrEmployee.SalaryTypeList.BasedOnCadre
        uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).Cadre = cadre
        uow.CommitChanges()

        ' Add allowance to all, then the view's Save.
        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        ' The action creates the allowances in os, and committing os stores them.
        HrCatalog.Run(hr.Show(New AddAllowanceForAllEmployees(), os, detail), "AddAllowanceToAll")
        os.CommitChanges()
        Dim given As New XPCollection(Of EmployeeContinuousAllowance)(hr.Db.NewSession())
        Assert.Single(given)
        Assert.Equal(hr.Ahmad.Oid, given(0).HrEmployee.Oid)
        Assert.Equal(200.0, given(0).AllowanceValue)
        Assert.Equal(detail.Oid, given(0).AllowanceD.Oid)

        ' A new value, Update For All Employees, Save.
        os = hr.Db.NewObjectSpace()
        ' The new value is set in the object space the action then runs in, so the update spreads
        ' 250 rather than the stored 200.
        os.GetObject(detail).AllowanceValue = 250
        HrCatalog.Run(hr.Show(New AddAllowanceForAllEmployees(), os, detail), "EditForAllEmployees")
        os.CommitChanges()
        Assert.Equal(250.0, hr.Db.NewSession().FindObject(Of EmployeeContinuousAllowance)(Nothing).AllowanceValue)
    End Sub

    <Fact>
    Public Sub AnEnrolmentStartsAfterThePaidMonthsAndAnActiveFundIsNotTakenTwice()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim fund As New EmployeeFundH(uow) With {.NativeName = "Social"}
        ' The stored run fixes the last salary month, which an enrolment's start has to come
        ' after.
        Dim run As New EmployeeSalaryH(uow)
        uow.CommitChanges()
        Dim enrolment As New EmployeeFunds(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .EmployeeFundH = fund}
        ' The setter may show a message box; ClosingMessageBoxes dismisses it so the test does not
        ' block on it.
        TestDatabase.ClosingMessageBoxes(Sub() enrolment.StartDate = Date.Today)
        ' SalaryMonth packs the year and month into one number: \ 100 gives the year and Mod 100
        ' the month, so a value ending in 07 is month 7. The start moves to the first day of the
        ' month after it.
        Assert.Equal(New Date(CInt(run.SalaryMonth \ 100), CInt(run.SalaryMonth Mod 100), 1).AddMonths(1), enrolment.StartDate)
        uow.CommitChanges()

        Dim again As New EmployeeFunds(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)}
        ' The employee already has an active enrolment in this fund, so the setter refuses the
        ' second one and leaves EmployeeFundH Nothing.
        TestDatabase.ClosingMessageBoxes(Sub() again.EmployeeFundH = fund)
        Assert.Null(again.EmployeeFundH)
    End Sub

    <Fact>
    Public Sub AnAllowancesChosenDetailStaysAndADuplicateIsStoredStopped()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim cadre As New Cadre(uow) With {.NativeName = "A", .SerialNo = 1}
        Dim header As New AllowanceH(uow) With {.NativeName = "Transport", .SerialNo = 1, .Cadre = cadre}
        Dim detail As New AllowanceD(uow) With {.NativeName = "Transport allowance", .SerialNo = 1, .AllowanceH = header, .AllowanceValue = 200, .Currency = uow.FindObject(Of tblCurrency)(Nothing)}
        uow.CommitChanges()
        ' The cadre's chosen header and detail, set after the commit.
        cadre.AllowanceHeader = header
        cadre.AllowanceDetails = detail
        ' The detail alone is picked; then the lookups read their lists, as a view does.
        Dim first As New EmployeeContinuousAllowance(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .AllowanceD = detail}
        ' Reading the lookup lists as a view would does not reset the choices. The asserts check
        ' that the detail stays chosen and that the allowance's header was filled in from its
        ' detail.
        Dim lists As Object() = {cadre.AvailableAllowanceHeaders, first.AvailableAllowanceHs, first.AvailableAllowanceDs}
        Assert.Same(detail, cadre.AllowanceDetails)
        Assert.Same(header, first.AllowanceH)
        Assert.Same(detail, first.AllowanceD)
        uow.CommitChanges()

        ' Same employee, header and detail as the first allowance: it is still stored, but
        ' stopped, while the first stays active.
        Dim second As New EmployeeContinuousAllowance(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .AllowanceH = header, .AllowanceD = detail}
        uow.CommitChanges()
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.False(check.GetObjectByKey(Of EmployeeContinuousAllowance)(first.Oid).IsStopped)
        Assert.True(check.GetObjectByKey(Of EmployeeContinuousAllowance)(second.Oid).IsStopped)
    End Sub

    <Fact>
    Public Sub PromotingTheTickedEmployeesMovesThemOneDegreeUpOrToTheNextScale()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim cadre As New Cadre(uow) With {.NativeName = "A", .SerialNo = 1}
        ' Grade 2 holds degrees 2/1 and 2/2; Grade 1, with the lower SerialNo, is the scale a
        ' promotion past 2/2 reaches, at its degree 1/1.
        Dim grade2 As New ScaleH(uow) With {.NativeName = "Grade 2", .SerialNo = 2, .Cadre = cadre}
        Dim grade1 As New ScaleH(uow) With {.NativeName = "Grade 1", .SerialNo = 1, .Cadre = cadre}
        Dim step1 As New ScaleD(uow) With {.NativeName = "2/1", .SerialNo = 1, .ScaleH = grade2}
        Dim step2 As New ScaleD(uow) With {.NativeName = "2/2", .SerialNo = 2, .ScaleH = grade2}
        Dim top1 As New ScaleD(uow) With {.NativeName = "1/1", .SerialNo = 1, .ScaleH = grade1}
        uow.CommitChanges()
        For Each e As HrEmployee In New HrEmployee() {uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid)}
            e.Cadre = cadre
            e.ScaleH = grade2
            e.Selected = True
        Next
        ' Employee 101 at 2/1 can still move within the scale; employee 102 at 2/2 is on its last
        ' degree.
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).ScaleD = step1
        uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).ScaleD = step2
        uow.CommitChanges()

        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        ' A list view frame, since PromotAllEmp acts on the ticked employees rather than on one
        ' object.
        Dim frame As New Frame(hr.App, TemplateContext.View, New PromotAllEmp())
        ' True makes it a root list view.
        frame.SetView(hr.App.CreateListView(os, GetType(HrEmployee), True))
        HrCatalog.Run(frame.GetController(Of PromotAllEmp)(), "PromotAllEmployees")
        Dim check As UnitOfWork = hr.Db.NewSession()
        ' Employee 101 goes from 2/1 to 2/2, and employee 102 passes the end of Grade 2 to Grade
        ' 1's 1/1. Each move is recorded as a promotion, two in all, and the ticks are cleared.
        Assert.Equal(step2.Oid, check.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).ScaleD.Oid)
        Assert.Equal(grade1.Oid, check.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).ScaleH.Oid)
        Assert.Equal(top1.Oid, check.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).ScaleD.Oid)
        Assert.Equal(2, New XPCollection(Of EmployeePromotion)(check).Count)
        Assert.False(check.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).Selected)
    End Sub

    <Fact>
    Public Sub PromotingAnEmployeeFromHisDetailViewMovesHimUpAndPastHisScaleGivesTheCadresDegreeAllowance()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim currency As tblCurrency = uow.FindObject(Of tblCurrency)(Nothing)
        Dim header As New AllowanceH(uow) With {.NativeName = "Degree", .SerialNo = 1}
        Dim degree As New AllowanceD(uow) With {.NativeName = "Degree allowance", .SerialNo = 1, .AllowanceH = header, .Currency = currency}
        Dim cadre As New Cadre(uow) With {.NativeName = "A", .SerialNo = 1}
        ' The cadre's own degree allowance, which a promotion onto another scale grants.
        cadre.AllowanceHeader = header
        cadre.AllowanceDetails = degree
        ' Each scale carries its degree-allowance value, 50 for Grade 2 and 100 for Grade 1.
        Dim grade2 As New ScaleH(uow) With {.NativeName = "Grade 2", .SerialNo = 2, .Cadre = cadre, .AllowanceValue = 50}
        Dim grade1 As New ScaleH(uow) With {.NativeName = "Grade 1", .SerialNo = 1, .Cadre = cadre, .AllowanceValue = 100}
        Dim step1 As New ScaleD(uow) With {.NativeName = "2/1", .SerialNo = 1, .ScaleH = grade2}
        Dim step2 As New ScaleD(uow) With {.NativeName = "2/2", .SerialNo = 2, .ScaleH = grade2}
        Dim top1 As New ScaleD(uow) With {.NativeName = "1/1", .SerialNo = 1, .ScaleH = grade1}
        uow.CommitChanges()
        Dim ahmad As HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)
        ahmad.Cadre = cadre
        ahmad.ScaleH = grade2
        ahmad.ScaleD = step1
        uow.CommitChanges()

        ' Within his scale: the next degree and an open promotion.
        Dim os As IObjectSpace = hr.Db.NewObjectSpace()
        ' The first promotion stays within Grade 2, from 2/1 to 2/2, and opens promotion number 1.
        HrCatalog.Run(hr.Show(New Promotion(), os, hr.Ahmad), "PromotEmployee")
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(step2.Oid, check.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).ScaleD.Oid)
        Dim first As EmployeePromotion = check.FindObject(Of EmployeePromotion)(Nothing)
        Assert.Equal(1, first.SerialNo)
        Assert.False(first.IsStop)

        ' Past the scale's last degree: the first degree of the next scale, the earlier promotion
        ' stopped and the cadre's degree allowance at the new scale's value.
        os = hr.Db.NewObjectSpace()
        ' The second promotion starts from 2/2, the last degree of Grade 2.
        HrCatalog.Run(hr.Show(New Promotion(), os, hr.Ahmad), "PromotEmployee")
        check = hr.Db.NewSession()
        Dim promoted As HrEmployee = check.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)
        Assert.Equal(grade1.Oid, promoted.ScaleH.Oid)
        Assert.Equal(top1.Oid, promoted.ScaleD.Oid)
        Dim promotions As New XPCollection(Of EmployeePromotion)(check, Nothing, New SortProperty("SerialNo", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Assert.Equal(2, promotions.Count)
        Assert.True(promotions(0).IsStop)
        Assert.Equal(2, promotions(1).SerialNo)
        Dim allowance As EmployeeContinuousAllowance = check.FindObject(Of EmployeeContinuousAllowance)(Nothing)
        ' 100 is the value of Grade 1, the new scale, not Grade 2's 50.
        Assert.Equal(100.0, allowance.AllowanceValue)
        Assert.Equal(degree.Oid, allowance.AllowanceD.Oid)
    End Sub

    <Fact>
    Public Sub AnEmployeesScaleAndCardNumberStayWhenHisLookupsAreReadAndHisCardIsTypedBack()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim cadre As New Cadre(uow) With {.NativeName = "A", .SerialNo = 1}
        Dim grade As New ScaleH(uow) With {.NativeName = "Grade 1", .SerialNo = 1, .Cadre = cadre}
        Dim degree As New ScaleD(uow) With {.NativeName = "1/1", .SerialNo = 1, .ScaleH = grade}
        uow.CommitChanges()
        Dim ahmad As HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)
        ahmad.Cadre = cadre
        ahmad.ScaleH = grade
        ahmad.ScaleD = degree
        uow.CommitChanges()

        ' As his detail view's lookups read their lists, and as a card number typed over and back.
        Dim shown As HrEmployee = hr.Db.NewSession().GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid)
        ' Reading the lookup lists and typing the card number over and back, with any message
        ' boxes closed, leaves the scale, the degree and the card as stored.
        Assert.NotEmpty(shown.AvailableScaleHs)
        Assert.NotEmpty(shown.AvailableScaleDs)
        TestDatabase.ClosingMessageBoxes(Sub()
                                             shown.CardNo = "109"
                                             shown.CardNo = "101"
                                         End Sub)
        Assert.Equal(grade.Oid, shown.ScaleH.Oid)
        Assert.Equal(degree.Oid, shown.ScaleD.Oid)
        Assert.Equal("101", shown.CardNo)
    End Sub

    <Fact>
    Public Sub UpdatingAnEmployeesPromotionNumbersItAfterHisOwnPromotionsAndStampsTheUser()
        Dim hr As New HrCatalog()
        ' Run twice on employee 102, each time in a new object space. The promotions are numbered
        ' 1 and 2 among his own, the earlier one is stopped, and the newer one carries the
        ' catalog's user as creator.
        HrCatalog.Run(hr.Show(New Promotion(), hr.Db.NewObjectSpace(), hr.Sara), "UpdatePromotion")
        HrCatalog.Run(hr.Show(New Promotion(), hr.Db.NewObjectSpace(), hr.Sara), "UpdatePromotion")
        Dim promotions As New XPCollection(Of EmployeePromotion)(hr.Db.NewSession(), Nothing, New SortProperty("SerialNo", DevExpress.Xpo.DB.SortingDirection.Ascending))
        Assert.Equal(New Long() {1, 2}, promotions.Select(Function(p) p.SerialNo).ToArray())
        Assert.True(promotions(0).IsStop)
        Assert.Equal(hr.Db.User.Oid, promotions(1).CRUser.Oid)
    End Sub

    <Fact>
    Public Sub TheBonusFormsEmployeeListFollowsItsDepartment()
        ' A plain database without HR's scripts: the form's employee list comes from the
        ' persistent classes alone.
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim sales As New Department(uow) With {.NativeName = "Sales"}
        Dim ahmad As New HrEmployee(uow) With {.CardNo = "101", .NativeName = "Ahmad", .Department = sales}
        Dim sara As New HrEmployee(uow) With {.CardNo = "102", .NativeName = "Sara"}
        Dim form As New TestObjectForBonus(uow) With {.Id = 1}
        uow.CommitChanges()
        ' The collection is taken once. Setting Department then refilters that same instance from
        ' 2 employees to the 1 in Sales.
        Dim shown As XPCollection(Of HrEmployee) = form.Employees
        Assert.Equal(2, shown.Count)
        form.Department = sales
        Assert.Equal(ahmad.Oid, shown.Single().Oid)
    End Sub

    <Fact>
    Public Sub ResettingTheCalendarGivesEachDayOfTheYearAndAHolidayForAllMarksItsDays()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' Friday is the default holiday, and the working table runs from 8:00 to 16:00.
        Dim setting As New GeneralSetting(uow) With {.SerialNo = 1, .DefaultHoliday = GeneralSetting.HolidayList.Friday}
        Dim table As New WorkingTable(uow) With {.NativeName = "Morning", .DefaultStartTime = New TimeSpan(8, 0, 0), .DefaultEndTime = New TimeSpan(16, 0, 0)}
        uow.CommitChanges()
        ' The action rebuilds the calendar for the current year with one row per day: 365, or 366
        ' in a leap year.
        HrCatalog.Run(hr.Show(New RefreshCalendarTable(), hr.Db.NewObjectSpace(), table), "RefreshCalenderTableBtn")
        Dim days As New XPCollection(Of CalendarTable)(hr.Db.NewSession())
        Assert.Equal(If(Date.IsLeapYear(Date.Today.Year), 366, 365), days.Count)
        ' Days until the next Friday, 0 when today is one; for a Wednesday (3) it is (5 − 3 + 7)
        ' Mod 7 = 2.
        Dim friday As Date = Date.Today.AddDays((DayOfWeek.Friday - Date.Today.DayOfWeek + 7) Mod 7)
        Assert.Equal(CalendarTable.DayStatusList.Holiday, days.First(Function(d) d.DateOfDay.Date = friday).Status)
        ' Saturday is a working day and takes the table's 16:00 end time.
        Assert.Equal(New TimeSpan(16, 0, 0), days.First(Function(d) d.DateOfDay.Date = friday.AddDays(1)).EndTime)

        ' The holiday form's dates as Add Holiday leaves them: from the end of the day before.
        Dim holiday As New HolidayForAll(uow) With {.StartDate = friday.AddDays(1).AddSeconds(-1), .EndDate = friday.AddDays(2).AddHours(23), .Notes = "Feast"}
        ' The span runs from Friday 23:59:59 to Sunday 23:00. AddHoliday marks the days it covers,
        ' Saturday and Sunday, as holidays noted Feast, which gives the two rows checked.
        uow.CommitChanges()
        uow.ExecuteSproc("AddHoliday", New OperandValue("Feast"), New OperandValue(0))
        Dim after As New XPCollection(Of CalendarTable)(hr.Db.NewSession(), CriteriaOperator.Parse("Note = 'Feast'"))
        Assert.Equal(2, after.Count)
        Assert.True(after.All(Function(d) d.Status = CalendarTable.DayStatusList.Holiday))
    End Sub

    <Fact>
    Public Sub ATemporaryPlanCoversTheFormsDaysAndSavingItPlansTheTickedEmployees()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim table As New WorkingTable(uow) With {.NativeName = "Evening", .DefaultStartTime = New TimeSpan(14, 0, 0), .DefaultEndTime = New TimeSpan(22, 0, 0)}
        ' From today to two days later is three days inclusive. Only employee 102 is ticked, so
        ' the temporary plan gets 3 × 1 = 3 rows.
        Dim form As New TempCreateEmployeePlan(uow) With {.SerialNo = 1, .StartDate = Date.Today, .EndDate = Date.Today.AddDays(2), .DefualtWorkingTable = table}
        uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).Selected = True
        uow.CommitChanges()

        HrCatalog.Run(hr.Show(New CreateEmployeePlanController(), hr.Db.NewObjectSpace(), form), "CreateTempPlan")
        Assert.Equal(3, New XPCollection(Of TempPlan)(hr.Db.NewSession()).Count)
        ' The procedure turns the temporary rows into employee plans on the form's working table.
        uow.ExecuteSproc("CreateEmployeePlanSP")
        Dim plans As New XPCollection(Of EmployeePlan)(hr.Db.NewSession())
        Assert.Equal(3, plans.Count)
        Assert.True(plans.All(Function(p) p.Employee.Oid = hr.Sara.Oid AndAlso p.WorkingTable.Oid = table.Oid))
    End Sub
End Class

''' <summary>
''' Time cards, clock punches, vacations and leaves; most tests here use Monday of next week, so the
''' day is never a past or weekend date.
''' </summary>
Public Class HrTimeAttendanceTests
    ''' <summary>A morning working table for every employee, on the clock's period of two days.</summary>
    Private Shared Function MorningTable(ByVal hr As HrCatalog, ByVal uow As UnitOfWork, ByVal day As Date) As WorkingTable
        ' Both employees get a period whose default is the 8:00–16:00 table. The times view spans
        ' the given day and the next, the two days the clock procedures below produce cards for.
        Dim setting As New GeneralSetting(uow) With {.SerialNo = 1, .DefaultHoliday = GeneralSetting.HolidayList.Friday}
        Dim table As New WorkingTable(uow) With {.NativeName = "Morning", .TableSymbol = "M", .DefaultStartTime = New TimeSpan(8, 0, 0), .DefaultEndTime = New TimeSpan(16, 0, 0)}
        Dim period As New WorkPeriod(uow) With {.Name = "Day", .DefaultWorkTable = table}
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).WorkPeriod = period
        uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid).WorkPeriod = period
        Dim range As New TimesEmployeeTableView(uow) With {.SerialNo = 1, .StartDate = day, .EndDate = day.AddDays(1)}
        uow.CommitChanges()
        Return table
    End Function

    ''' <summary>Monday of next week, a working day.</summary>
    Private Shared ReadOnly Monday As Date = Date.Today.AddDays(7 - Date.Today.DayOfWeek + 1)

    <Fact>
    Public Sub TimeCardsAreMadeFromTheClockPunchesWithTheirWorkedOvertimeAndLossMinutes()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        ' Monday is Today plus (7 − day of week + 1) days, computed once: 8 days from a Sunday
        ' (0), 2 from a Saturday (6). It is therefore the Monday after the current week.
        MorningTable(hr, uow, Monday)
        Dim device As New DeviceManagement(uow) With {.DeviceName = "Clock1", .ConnectionType = DeviceManagement.ConnectionTypeList.TextFile}
        uow.CommitChanges()
        ' As ReadClockData stores a punch: card 101 in at 07:55 and out at 17:30, then 08:30 to 15:00.
        For Each punch As Date In New Date() {Monday.AddMinutes(475), Monday.AddMinutes(1050), Monday.AddDays(1).AddMinutes(510), Monday.AddDays(1).AddHours(15)}
            ' Each punch is stored with the next SerialNo, ActionType 0, card 101, device 1 and
            ' Processed 0. The date goes in as text and the time of day as seconds, so 07:55 is
            ' 28500. The minutes 475 and 1050 are 07:55 and 17:30, and 510 is 08:30.
            uow.ExecuteNonQuery("INSERT INTO [ClockData] ([Oid],[SerialNo],[ActionDate],[ActionType],[EmployeeCardId],[DeviceId],[ActionTime],[Processed]) VALUES (newid() ,(SELECT isnull(MAX(SerialNo),0) +1 FROM ClockData) ,'" & punch.ToString("yyyy-MM-dd HH:mm:ss") & "',0,101,1," & punch.TimeOfDay.TotalSeconds & ",0)")
        Next

        ' The three procedures Create Employees Times Card runs, on their own connection.
        Using connection As New SqlClient.SqlConnection(UpdaterConnectionString.ConnectionStr)
            ' Calendar first, then cards from the device's punches, then the worked times; only
            ' the card procedure takes the device's Oid.
            connection.Open()
            For Each name As String In New String() {"CreateEmployeeCalendar", "CreateEmployeeTimesTableCard", "EmployeeWorkingTimes"}
                Dim command As New SqlClient.SqlCommand(name, connection) With {.CommandType = CommandType.StoredProcedure}
                If name = "CreateEmployeeTimesTableCard" Then command.Parameters.Add("@DeviceManagementOid", SqlDbType.UniqueIdentifier).Value = device.Oid
                command.ExecuteNonQuery()
            Next
        End Using
        Dim cards As New XPCollection(Of TimesEmployeeTable)(hr.Db.NewSession())
        ' Two employees over the range's two days give 4 cards, whether or not they punched.
        Assert.Equal(4, cards.Count)
        Dim first As TimesEmployeeTable = cards.First(Function(c) c.HrEmployee.Oid = hr.Ahmad.Oid AndAlso c.DateOfIn.Date = Monday)
        Assert.Equal("07:55", first.ActionInText)
        ' Monday from 07:55 to 17:30 is 575 minutes; against the 480 of an 8:00–16:00 day, 95 of
        ' them are overtime.
        Assert.Equal(575L, first.TotalWorkingMinutes)
        Assert.Equal(95L, first.TotalOvertimeMinutes)
        ' The next day, 08:30 to 15:00 is 390 minutes, 90 short of 480.
        Assert.Equal(90L, cards.First(Function(c) c.HrEmployee.Oid = hr.Ahmad.Oid AndAlso c.DateOfIn.Date = Monday.AddDays(1)).TotalLossTimeMinutes)
        ' Employee 102 punched nothing, so his cards have no in time and stay working days.
        Assert.True(cards.Where(Function(c) c.HrEmployee.Oid = hr.Sara.Oid).All(Function(c) c.ActionInText Is Nothing AndAlso c.DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay))
    End Sub

    <Fact>
    Public Sub AcceptingAVacationMakesTheEmployeesTimeCardsOfItsDaysVacationDays()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim annual As New VacationType(uow) With {.NativeName = "Annual", .NoDaysAllowed = 30, .IsPaid = True}
        ' A working-day card on the vacation's only day.
        Dim card As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .DateOfIn = Monday, .DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay}
        Dim vacation As New Vacation(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .VacationType = annual, .StartDate = Monday, .EndDate = Monday}
        uow.CommitChanges()

        ' HR's acceptance sets HrOpinion and turns the card of that day into a vacation day.
        HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), vacation), "BtnHrAcceptVacation")
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(Vacation.OpinionList.Acceptable, check.GetObjectByKey(Of Vacation)(vacation.Oid).HrOpinion)
        Assert.Equal(TimesEmployeeTable.DayStatusList.Vacation, check.GetObjectByKey(Of TimesEmployeeTable)(card.Oid).DayStatus)
        Assert.Equal(TimesEmployeeTable.VacationStatusList.Vacation, check.GetObjectByKey(Of TimesEmployeeTable)(card.Oid).VacationStatus)
    End Sub

    <Fact>
    Public Sub ALeaveAcceptedByTheSupervisorAndHrIsNotedOnTheTimeCard()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim card As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .DateOfIn = Monday, .DayStatus = TimesEmployeeTable.DayStatusList.WorkingDay}
        Dim accepted As Leave = Nothing
        ' Ahmad has no leave group, which the leave warns of in a message box.
        TestDatabase.ClosingMessageBoxes(Sub() accepted = New Leave(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .LeaveDate = Monday, .LeaveHour = New TimeSpan(9, 0, 0), .ToHour = New TimeSpan(10, 0, 0)})
        uow.CommitChanges()

        ' The supervisor accepts first, then HR, each in its own object space; after both, the
        ' card's notes carry the leave.
        HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), accepted), "BtnSupervisorAcceptLeave")
        HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), accepted), "BtnHrAcceptLeave")
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(Leave.OpinionList.Acceptable, check.GetObjectByKey(Of Leave)(accepted.Oid).SupervisorOpinion)
        Assert.Equal(Leave.OpinionList.Acceptable, check.GetObjectByKey(Of Leave)(accepted.Oid).HrOpinion)
        Assert.Contains("مغادرة", check.GetObjectByKey(Of TimesEmployeeTable)(card.Oid).Notes)
    End Sub

    <Fact>
    Public Sub OvertimeTakenAsVacationGivesOneBalanceAtItsMonthsDailyAverageUntilItIsPaidInstead()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim table As New WorkingTable(uow) With {.NativeName = "Morning", .TableSymbol = "M"}
        Dim period As New WorkPeriod(uow) With {.Name = "Day", .DefaultWorkTable = table}
        period.WorkingTables.Add(table)
        uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid).WorkPeriod = period
        ' One calendar row for each day of the month, 8:00 to 16:00, so the month's daily average
        ' is 8 hours.
        For day As Integer = 1 To 31
            Dim calendar As New CalendarTable(uow) With {.WorkingTable = table, .DateOfDay = New Date(2027, 1, day), .StartTime = New TimeSpan(8, 0, 0), .EndTime = New TimeSpan(16, 0, 0)}
        Next
        Dim card As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .DateOfIn = New Date(2027, 1, 31), .TotalOvertimeMinutes = 120}
        uow.CommitChanges()

        ' Two hours over a January of 8-hour days: a quarter day, however often it is chosen.
        HrCatalog.Run(hr.Show(New ManageOvertimeAndLossTime(), hr.Db.NewObjectSpace(), card), "AddOvertimeVacation")
        ' Chosen twice, the balance stays one row of 120 / (8 × 60) = 0.25 days rather than
        ' growing.
        HrCatalog.Run(hr.Show(New ManageOvertimeAndLossTime(), hr.Db.NewObjectSpace(), card), "AddOvertimeVacation")
        Assert.Equal(0.25, New XPCollection(Of EmployeeVacationBalance)(hr.Db.NewSession()).Single().DaysNo)
        ' Taking the same overtime as paid overtime removes the vacation balance.
        HrCatalog.Run(hr.Show(New ManageOvertimeAndLossTime(), hr.Db.NewObjectSpace(), card), "AddAsOvertime")
        Assert.Empty(New XPCollection(Of EmployeeVacationBalance)(hr.Db.NewSession()))
    End Sub

    <Fact>
    Public Sub ASupervisorsRejectionOfALeaveOrVacationIsKeptAndHrCannotAcceptTheVacationAfterIt()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim annual As New VacationType(uow) With {.NativeName = "Annual", .NoDaysAllowed = 30, .IsPaid = True}
        Dim leave As Leave = Nothing
        TestDatabase.ClosingMessageBoxes(Sub() leave = New Leave(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Ahmad.Oid), .LeaveDate = Monday, .LeaveHour = New TimeSpan(9, 0, 0), .ToHour = New TimeSpan(10, 0, 0)})
        Dim vacation As New Vacation(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .VacationType = annual, .StartDate = Monday, .EndDate = Monday}
        uow.CommitChanges()

        ' The supervisor rejects both requests. HR's acceptance of the vacation afterwards is
        ' refused behind a message box, so both HrOpinion values stay Waitting.
        HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), leave), "BtnSupervisorRejectLeave")
        HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), vacation), "BtnSupervisorRejectVacation")
        TestDatabase.ClosingMessageBoxes(Sub() HrCatalog.Run(hr.Show(New SubmitVacation(), hr.Db.NewObjectSpace(), vacation), "BtnHrAcceptVacation"))
        Dim check As UnitOfWork = hr.Db.NewSession()
        Assert.Equal(Leave.OpinionList.Reject, check.GetObjectByKey(Of Leave)(leave.Oid).SupervisorOpinion)
        Assert.Equal(Leave.OpinionList.Waitting, check.GetObjectByKey(Of Leave)(leave.Oid).HrOpinion)
        Assert.Equal(Vacation.OpinionList.Reject, check.GetObjectByKey(Of Vacation)(vacation.Oid).SupervisorOpinion)
        Assert.Equal(Vacation.OpinionList.Waitting, check.GetObjectByKey(Of Vacation)(vacation.Oid).HrOpinion)
    End Sub

    <Fact>
    Public Sub AVacationOverlappingAnAcceptedOneIsNotSaved()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim annual As New VacationType(uow) With {.NativeName = "Annual", .NoDaysAllowed = 30, .IsPaid = True}
        ' The accepted vacation runs Monday to Wednesday; the request below asks for Tuesday in
        ' another session.
        Dim accepted As New Vacation(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .VacationType = annual, .StartDate = Monday, .EndDate = Monday.AddDays(2), .HrOpinion = Vacation.OpinionList.Acceptable}
        uow.CommitChanges()

        Dim second As UnitOfWork = hr.Db.NewSession()
        Dim overlapping As Vacation = Nothing
        TestDatabase.ClosingMessageBoxes(Sub() overlapping = New Vacation(second) With {.HrEmployee = second.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .VacationType = second.GetObjectByKey(Of VacationType)(annual.Oid), .StartDate = Monday.AddDays(1), .EndDate = Monday.AddDays(1)})
        ' The overlap is refused on saving, so the commit throws.
        Assert.ThrowsAny(Of Exception)(Sub() second.CommitChanges())
    End Sub

    <Fact>
    Public Sub ABalanceOverTheGroupsMaximumIsWrittenOffWhenTheVacationIsSavedAndNotWhenItIsCancelled()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim sara As HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid)
        ' A group maximum of 30 against a balance of 40 puts 10 days over.
        sara.VacationGroup = New VacationGroup(uow) With {.MaximumDaysNo = 30}
        Dim balance As New EmployeeVacationBalance(uow) With {.HrEmployee = sara, .DaysNo = 40}
        Dim annual As New VacationType(uow) With {.NativeName = "Annual", .NoDaysAllowed = 30, .IsPaid = True, .DiscountRateOfAnnualLeave = 100}
        uow.CommitChanges()

        ' A request left unsaved, then one saved: only the saved one writes off the 10 days.
        For Each save As Boolean In New Boolean() {False, True}
            ' Each pass uses a new session. The unsaved request leaves the total at 40, and the
            ' saved one writes off the 10, leaving 30.
            Dim session As UnitOfWork = hr.Db.NewSession()
            Dim vacation As New Vacation(session) With {.HrEmployee = session.GetObjectByKey(Of HrEmployee)(sara.Oid), .VacationType = session.GetObjectByKey(Of VacationType)(annual.Oid), .StartDate = Monday, .EndDate = Monday}
            If save Then session.CommitChanges()
            Assert.Equal(If(save, 30.0, 40.0), New XPCollection(Of EmployeeVacationBalance)(hr.Db.NewSession()).Sum(Function(b) b.DaysNo))
        Next
    End Sub

    <Fact>
    Public Sub ALeaveFromHalfPastEightToAQuarterPastTenCountsOneHourAndFortyFiveMinutes()
        Dim db As New TestDatabase()
        ' 8:30 to 10:15 is 1 hour 45 minutes. HoursNumber gives it as hours.minutes, 1.45, and
        ' HoursNumberNew as a fraction of an hour, 1.75; both are compared to 10 decimals.
        Dim leave As New Leave(db.NewSession()) With {.LeaveHour = New TimeSpan(8, 30, 0), .ToHour = New TimeSpan(10, 15, 0)}
        Assert.Equal(1.45, leave.HoursNumber, 10)
        Assert.Equal(1.75, leave.HoursNumberNew, 10)
    End Sub

    <Fact>
    Public Sub AnEditOfTheTimesEditorThatAnotherUserSavedMeanwhileFailsInsteadOfSeemingSaved()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim editor As New EditEmployeeTimesWork(uow) With {.SerialNo = 1}
        ' The change through the second session is stored first. The first session's copy is then
        ' out of date, and its own edit raises LockingException instead of overwriting.
        db.NewSession().GetObjectByKey(Of EditEmployeeTimesWork)(editor.Oid).DefualtStartTime = New TimeSpan(7, 0, 0)
        Assert.Throws(Of DevExpress.Xpo.DB.Exceptions.LockingException)(Sub() editor.DefualtStartTime = New TimeSpan(8, 0, 0))
    End Sub

    <Fact>
    Public Sub HoursTypedOnACardWithNoInTimeGiveItsTimesAndWaitForTheSave()
        Dim hr As New HrCatalog()
        ' The times editor the updater made; it saves its own edits at once.
        hr.Db.NewSession().FindObject(Of EditEmployeeTimesWork)(Nothing).DefualtStartTime = New TimeSpan(8, 0, 0)
        ' The card has no in time, so its times come from the editor's 8:00 start.
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim card As New TimesEmployeeTable(uow) With {.HrEmployee = uow.GetObjectByKey(Of HrEmployee)(hr.Sara.Oid), .DateOfIn = Monday}
        ' 8:00 plus 7:30 gives 15:30, so DateOfOut is Monday plus 15.5 hours, while the card
        ' itself is not stored until its session commits.
        card.WorkHoursForEdit = New TimeSpan(7, 30, 0)
        Assert.Equal(Monday.AddHours(15.5), card.DateOfOut)
        Assert.Null(hr.Db.NewSession().GetObjectByKey(Of TimesEmployeeTable)(card.Oid))
    End Sub

    <Fact>
    Public Sub TheTimesViewListsTheCardsOfItsDates()
        Dim db As New TestDatabase()
        Dim uow As UnitOfWork = db.NewSession()
        Dim card As New TimesEmployeeTable(uow) With {.DateOfIn = Monday}
        ' A single-day range on Monday, the card's date, lists that card.
        Dim range As New TimesEmployeeTableView(uow) With {.SerialNo = 1, .StartDate = Monday, .EndDate = Monday}
        uow.CommitChanges()
        Assert.Equal(card.Oid, range.TimesEmployeeTables.Single().Oid)
    End Sub

    <Fact>
    Public Sub ATimeCardsInAndOutTimesGiveItsDatesForAUserOnTheHijriCalendar()
        Dim db As New TestDatabase()
        Dim card As New TimesEmployeeTable(db.NewSession()) With {.DateOfIn = Monday}
        Dim previous As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' ar-SA uses a Hijri calendar by default; the setters must still give Monday's Gregorian
        ' dates. The culture is put back in Finally, so later tests don't run under it.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ar-SA")
        Try
            card.ActionIn = New TimeSpan(8, 30, 0)
            card.ActionOut = New TimeSpan(16, 0, 0)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = previous
        End Try
        Assert.Equal(Monday.AddHours(8.5), card.DateOfIn)
        Assert.Equal(Monday.AddHours(16), card.DateOfOut)
    End Sub

    <Fact>
    Public Sub TheDatabaseIsBackedUpIntoTheSettingsFolder()
        Dim hr As New HrCatalog()
        Dim uow As UnitOfWork = hr.Db.NewSession()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim setting As New GeneralSetting(uow) With {.SerialNo = 1, .BackupPath = folder}
        uow.CommitChanges()
        ' The folder is made after the setting is stored and before the procedure runs. The
        ' backup's name ends in day_month_year.bak with unpadded numbers.
        IO.Directory.CreateDirectory(folder)
        uow.ExecuteNonQuery("BackUpDatabaseSP")
        Assert.Single(IO.Directory.GetFiles(folder, "*_" & Date.Today.Day & "_" & Date.Today.Month & "_" & Date.Today.Year & ".bak"))
    End Sub

    <Fact>
    Public Sub ASettingsClockFileTemplateSetToNothingKeepsItsPositions()
        Dim uow As UnitOfWork = New TestDatabase().NewSession()
        ' In "YYYYMMDD" the month starts at index 4; setting the template to Nothing keeps that
        ' position instead of resetting it.
        Dim setting As New GeneralSetting(uow) With {.TextFileSetting = "YYYYMMDD"}
        setting.TextFileSetting = Nothing
        Assert.Equal(4L, setting.MonthPosition)
    End Sub
End Class
