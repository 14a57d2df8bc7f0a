CREATE OR ALTER TRIGGER CalculateSalary ON EmployeeSalaryH AFTER INSERT
AS
BEGIN
    -- A new salary run calculates the month of its SalaryMonth (yyyymm) for every employee at
    -- work: a detail line per employee and a salary item per amount, from the employee's
    -- salary, continuous allowances, bonuses and deductions of the month, the absence, overtime
    -- and loss-time days managed on the time cards, unpaid vacations, loan installments, funds
    -- and the saving fund.
    SET NOCOUNT ON
    DECLARE @H uniqueidentifier, @Month int, @From datetime, @Next datetime, @User uniqueidentifier
    SELECT TOP 1 @H = Oid, @Month = SalaryMonth, @User = CRUser FROM inserted
    IF @H IS NULL RETURN
    SET @From = DATEADD(month, (@Month / 100 - 1900) * 12 + @Month % 100 - 1, CONVERT(datetime, '1900-01-01'))
    SET @Next = DATEADD(month, 1, @From)

    DECLARE @BasicName nvarchar(100), @SavingName nvarchar(100), @SavingOn bit
    SELECT TOP 1 @BasicName = ISNULL(NativeNameOfBasicSalary, N'الراتب الأساسي'),
                 @SavingName = ISNULL(NativeNameOfSavingFund, N'صندوق التوفير'),
                 @SavingOn = ISNULL(SavingFundStatus, 0)
    FROM GeneralSetting
    SET @BasicName = ISNULL(@BasicName, N'الراتب الأساسي')
    SET @SavingName = ISNULL(@SavingName, N'صندوق التوفير')
    SET @SavingOn = ISNULL(@SavingOn, 0)

    -- The employees at work and what a day and an hour of their salary are worth.
    CREATE TABLE #S (D uniqueidentifier, E uniqueidentifier, Basic float, DayPay float, HourPay float)
    INSERT INTO #S (D, E, Basic)
    SELECT NEWID(), e.Oid,
           CASE e.SalaryType
               WHEN 1 THEN ISNULL(sd.Salary, 0) * ISNULL(e.SalaryRate, 100) / 100
               WHEN 2 THEN ISNULL(e.SalaryAmount, 0)
               WHEN 7 THEN ISNULL(e.SalaryOfDay, 0) * (SELECT COUNT(*) FROM TimesEmployeeTable c
                                                       WHERE c.HrEmployee = e.Oid AND c.GCRecord IS NULL AND c.DateOfIn >= @From
                                                       AND c.DateOfIn < @Next AND ISNULL(c.TotalWorkingMinutes, 0) > 0)
               WHEN 4 THEN ISNULL(e.SalaryOfHour, 0) * (SELECT ISNULL(SUM(c.TotalWorkingMinutes), 0) FROM TimesEmployeeTable c
                                                        WHERE c.HrEmployee = e.Oid AND c.GCRecord IS NULL AND c.DateOfIn >= @From
                                                        AND c.DateOfIn < @Next) / 60.0
               ELSE ISNULL(e.SalaryAmount, 0) * ISNULL(e.SalaryRate, 100) / 100
           END
    FROM HrEmployee e
    JOIN SecuritySystemUser u ON u.Oid = e.Oid
    LEFT JOIN ScaleD sd ON sd.Oid = e.ScaleD
    WHERE u.GCRecord IS NULL AND e.JobStatus = 1

    UPDATE #S SET DayPay = Basic / ISNULL((SELECT NULLIF(wp.NumberOfMonthDays, 0) FROM HrEmployee e JOIN WorkPeriod wp ON wp.Oid = e.WorkPeriod
                                           WHERE e.Oid = #S.E), 30)
    UPDATE #S SET HourPay = DayPay / ISNULL((SELECT NULLIF(wp.AvgHoursRequired, 0) FROM HrEmployee e JOIN WorkPeriod wp ON wp.Oid = e.WorkPeriod
                                             WHERE e.Oid = #S.E), 8)

    INSERT INTO EmployeeSalaryD (Oid, EmployeeSalaryH, HrEmployee, SerialNo, EmployeeNo, EmployeeName, EmployeeId, EmployeeArchiveCode,
           AccountNo, BankAccountNumber, Bank, BankName, Currency, CurrencyNo, CurrencyName, CurrencyRate, DepartmentName,
           SupDepartmentName, Cadre, Degree, EmployeeJobTitle, TaxStatus, MaritalStatus, Role, EmployeeType, JobStatus, Category,
           Division, HealthInsurance, Account, CostCenter, Fund, Activity, Project, BasicSalary, WorkDays, VoucherAmount,
           CRUser, CRDate, LUUser, LUDate, OptimisticLockField)
    SELECT s.D, @H, e.Oid, (SELECT ISNULL(MAX(SerialNo), 0) FROM EmployeeSalaryD) + ROW_NUMBER() OVER (ORDER BY t.SerialNo),
           t.SerialNo, t.NativeName, e.CardNo, e.EmployeeArchiveCode, e.AccountNo, e.BankAccount, e.Bank,
           (SELECT BankNativeName FROM tblBank WHERE Oid = e.Bank), e.Currency,
           (SELECT SerialNo FROM BasicDefinitionObject WHERE Oid = e.Currency),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.Currency),
           ISNULL((SELECT NULLIF(HrCurrencyRate, 0) FROM tblCurrency WHERE Oid = e.Currency), 1),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.Department),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.SubDepartment),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.Cadre),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.ScaleD),
           (SELECT NativeName FROM BasicDefinitionObject WHERE Oid = e.JobTitle),
           e.TaxStatus, e.MaritalStatus, e.Role, e.EmployeeType, e.JobStatus, e.Category, e.Division, e.HealthInsurance,
           ISNULL(t.tblAccount, (SELECT TOP 1 ISNULL(AccountForSalary, DefaultAccount) FROM GeneralSetting)),
           ISNULL(t.tblCostCenter, (SELECT TOP 1 CostCenter FROM GeneralSetting)),
           ISNULL(t.tblFund, (SELECT TOP 1 ISNULL(FundForSalary, DefaultFund) FROM GeneralSetting)),
           ISNULL(t.tblActivity, (SELECT TOP 1 DefaultActivity FROM GeneralSetting)),
           ISNULL(t.tblProject, (SELECT TOP 1 DefaultProject FROM GeneralSetting)),
           s.Basic,
           DATEDIFF(day, @From, @Next) - (SELECT COUNT(*) FROM TimesEmployeeTable c WHERE c.HrEmployee = e.Oid AND c.GCRecord IS NULL
                                          AND c.DateOfIn >= @From AND c.DateOfIn < @Next AND c.VacationStatus = 2),
           0, @User, GETDATE(), @User, GETDATE(), 0
    FROM #S s
    JOIN HrEmployee e ON e.Oid = s.E
    JOIN tblEmployee t ON t.Oid = e.Oid

    -- ItemType: 0 basic salary, 1 continuous allowance, 2 bonus or deduction, 3 absence days,
    -- 4 overtime, 5 loss time, 6 unpaid vacation, 7 loan installment, 8 fund, 9 saving fund.
    -- TransType is the sign of the item: above zero adds to the salary, below zero deducts.
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], Account,
           CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, @BasicName, s.Basic, s.Basic, 1, 0, 0,
           ISNULL((SELECT BasicSalaryAccount FROM Cadre WHERE Oid = e.Cadre), (SELECT TOP 1 AccountOfBasicSalary FROM GeneralSetting)),
           @User, GETDATE(), 0
    FROM #S s JOIN HrEmployee e ON e.Oid = s.E

    -- Continuous allowances running in the month: a value, or a ratio of the basic salary.
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], TaxStatus,
           Account, CostCenter, Fund, Activity, Project, Currency, CurrencyName, CurrencyRate, CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, ISNULL(b.NativeName, a.NativeName),
           CASE WHEN a.ValueType = 1 THEN s.Basic * ISNULL(a.AllowanceRate, 0) / 100
                ELSE ISNULL(a.AllowanceValue, 0) * ISNULL(NULLIF(a.CurrencyRate, 0), 1) END,
           CASE WHEN a.ValueType = 1 THEN s.Basic * ISNULL(a.AllowanceRate, 0) / 100 ELSE ISNULL(a.AllowanceValue, 0) END,
           a.AllowanceType, 1, 1, a.TaxStatus, ad.Account, ad.CostCenter, ad.Fund, ad.Activity, ad.Project, a.Currency,
           a.CurrencyName, a.CurrencyRate, @User, GETDATE(), 0
    FROM #S s
    JOIN EmployeeContinuousAllowance a ON a.HrEmployee = s.E
    LEFT JOIN AllowanceD ad ON ad.Oid = a.AllowanceD
    LEFT JOIN BasicDefinitionObject b ON b.Oid = a.AllowanceD
    WHERE a.GCRecord IS NULL AND ISNULL(a.IsStopped, 0) = 0 AND (a.StartingDate IS NULL OR a.StartingDate < @Next)
          AND ISNULL(a.AllowanceType, 0) <> 0

    -- Bonuses and deductions due by the end of the month and not yet in a salary.
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Note, Amount, TransAmount, TransType, ItemType, [Order], TaxStatus,
           Account, CostCenter, Fund, Activity, Project, Currency, CurrencyName, CurrencyRate, CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, k.NativeName, x.Note,
           ISNULL(x.Amount, 0) * ISNULL(NULLIF(x.Units, 0), 1) * ISNULL(NULLIF(x.CurrencyRate, 0), 1),
           ISNULL(x.Amount, 0) * ISNULL(NULLIF(x.Units, 0), 1), x.AllowanceType, 2, 2, bk.TaxStatus,
           bk.Account, bk.CostCenter, bk.Fund, bk.Activity, bk.Project, x.Currency, x.CurrencyName, x.CurrencyRate, @User, GETDATE(), 0
    FROM #S s
    JOIN EmployeeBonusesAndDeductions x ON x.HrEmployee = s.E
    LEFT JOIN BonusesAndDeductionsKind bk ON bk.Oid = x.BonusesAndDeductionsKind
    LEFT JOIN BasicDefinitionObject k ON k.Oid = x.BonusesAndDeductionsKind
    WHERE x.GCRecord IS NULL AND ISNULL(x.SalaryMonth, 0) = 0 AND x.DueDate < @Next AND ISNULL(x.AllowanceType, 0) <> 0

    UPDATE EmployeeBonusesAndDeductions SET SalaryMonth = @Month, Calculated = 1
    WHERE GCRecord IS NULL AND ISNULL(SalaryMonth, 0) = 0 AND DueDate < @Next AND ISNULL(AllowanceType, 0) <> 0
          AND HrEmployee IN (SELECT E FROM #S)

    -- Days of the month deducted from the salary on the time cards (Deduct From Salary).
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, ISNULL((SELECT k.NativeName FROM GeneralSetting g JOIN BasicDefinitionObject k ON k.Oid = g.DeductionDaysType), N'خصم أيام غياب'),
           s.DayPay * n.Days, s.DayPay * n.Days, -1, 3, 3, @User, GETDATE(), 0
    FROM #S s
    JOIN (SELECT HrEmployee, COUNT(*) AS Days FROM TimesEmployeeTable WHERE GCRecord IS NULL AND DateOfIn >= @From
          AND DateOfIn < @Next AND VacationStatus = 2 GROUP BY HrEmployee) n ON n.HrEmployee = s.E

    -- Overtime added to the salary and loss time deducted from it, at the working table's ratio.
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, ISNULL((SELECT TOP 1 ArabicForOverTime FROM GeneralSetting), N'عمل إضافي'), s.HourPay * n.Hours, s.HourPay * n.Hours,
           1, 4, 4, @User, GETDATE(), 0
    FROM #S s
    JOIN (SELECT c.HrEmployee, SUM(ISNULL(c.TotalOvertimeMinutes, 0) * ISNULL(NULLIF(w.OvertimeRatio, 0), 1)) / 60.0 AS Hours
          FROM TimesEmployeeTable c LEFT JOIN WorkingTable w ON w.Oid = c.WorkingTable
          WHERE c.GCRecord IS NULL AND c.DateOfIn >= @From AND c.DateOfIn < @Next AND c.OverTimeStatus = 2
          GROUP BY c.HrEmployee) n ON n.HrEmployee = s.E

    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, ISNULL((SELECT TOP 1 ArabicForLossTime FROM GeneralSetting), N'نقص العمل'), s.HourPay * n.Hours, s.HourPay * n.Hours,
           -1, 5, 5, @User, GETDATE(), 0
    FROM #S s
    JOIN (SELECT c.HrEmployee, SUM(ISNULL(c.TotalLossTimeMinutes, 0) * ISNULL(NULLIF(w.LossTimeRatio, 0), 1)) / 60.0 AS Hours
          FROM TimesEmployeeTable c LEFT JOIN WorkingTable w ON w.Oid = c.WorkingTable
          WHERE c.GCRecord IS NULL AND c.DateOfIn >= @From AND c.DateOfIn < @Next AND c.LossTimeStatus = 2
          GROUP BY c.HrEmployee) n ON n.HrEmployee = s.E

    -- Accepted vacations of an unpaid type, not yet in a salary: their days at the type's
    -- salary discount rate.
    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, k.NativeName,
           s.DayPay * ISNULL(v.DaysNumberForNonAnnual, 0) * ISNULL(NULLIF(t.DiscountRateOfSalary, 0), 100) / 100,
           s.DayPay * ISNULL(v.DaysNumberForNonAnnual, 0) * ISNULL(NULLIF(t.DiscountRateOfSalary, 0), 100) / 100,
           -1, 6, 6, @User, GETDATE(), 0
    FROM #S s
    JOIN Vacation v ON v.HrEmployee = s.E
    JOIN BasicDefinition vb ON vb.Oid = v.Oid
    JOIN VacationType t ON t.Oid = v.VacationType
    LEFT JOIN BasicDefinitionObject k ON k.Oid = t.Oid
    WHERE vb.GCRecord IS NULL AND v.HrOpinion = 1 AND ISNULL(t.IsPaid, 0) = 0 AND ISNULL(v.SalaryMonth, 0) = 0 AND v.StartDate < @Next

    UPDATE Vacation SET SalaryMonth = @Month
    WHERE HrOpinion = 1 AND ISNULL(SalaryMonth, 0) = 0 AND StartDate < @Next AND HrEmployee IN (SELECT E FROM #S)
          AND VacationType IN (SELECT Oid FROM VacationType WHERE ISNULL(IsPaid, 0) = 0)
          AND Oid IN (SELECT Oid FROM BasicDefinition WHERE GCRecord IS NULL)

    -- Installments of approved loans that are due, not paid and not stopped: the installment,
    -- or what is left of the loan when that is less.
    CREATE TABLE #L (H uniqueidentifier, E uniqueidentifier, Amount float)
    INSERT INTO #L (H, E, Amount)
    SELECT l.Oid, l.HrEmployee,
           CASE WHEN l.LoanAmount - ISNULL(p.Paid, 0) < ISNULL(l.InstallmentAmount, 0) THEN l.LoanAmount - ISNULL(p.Paid, 0)
                ELSE ISNULL(l.InstallmentAmount, 0) END
    FROM EmployeeLoanH l
    LEFT JOIN (SELECT EmployeeLoanH, SUM(PayAmount) AS Paid FROM EmployeeLoanD WHERE GCRecord IS NULL GROUP BY EmployeeLoanH) p
           ON p.EmployeeLoanH = l.Oid
    WHERE l.GCRecord IS NULL AND l.Status = 1 AND ISNULL(l.Paid, 0) = 0 AND ISNULL(l.TemporaryStopped, 0) = 0
          AND ISNULL(l.PermanentStopped, 0) = 0 AND l.LoanInstallmentDate < @Next AND l.HrEmployee IN (SELECT E FROM #S)
          AND l.LoanAmount - ISNULL(p.Paid, 0) > 0

    INSERT INTO EmployeeLoanD (Oid, Type, PayDate, PayAmount, ExecuteMonth, Note, EmployeeLoanH, HrEmployee, SerialNo, Calculated,
           CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), 2, GETDATE(), Amount, @Month, N'من الراتب', H, E, (SELECT ISNULL(MAX(SerialNo), 0) FROM EmployeeLoanD) + ROW_NUMBER() OVER (ORDER BY H),
           0, @User, GETDATE(), 0
    FROM #L

    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], Account, Fund,
           CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), s.D, ISNULL(k.NativeName, N'قرض'), l.Amount, l.Amount, -3, 7, 7, lt.Account, lt.Fund, @User, GETDATE(), 0
    FROM #L l
    JOIN #S s ON s.E = l.E
    JOIN EmployeeLoanH h ON h.Oid = l.H
    LEFT JOIN LoanType lt ON lt.Oid = h.LoanType
    LEFT JOIN BasicDefinitionObject k ON k.Oid = h.LoanType

    -- The employee's share of the active funds, recorded on the fund too.
    CREATE TABLE #F (S uniqueidentifier, E uniqueidentifier, H uniqueidentifier, Amount float)
    INSERT INTO #F (S, E, H, Amount)
    SELECT s.D, s.E, f.EmployeeFundH,
           CASE WHEN h.EmployeeFundType = 1 THEN s.Basic * ISNULL(h.EmployeeFundRatio, 0) / 100 ELSE ISNULL(h.EmployeeFundValue, 0) END
    FROM #S s
    JOIN EmployeeFunds f ON f.HrEmployee = s.E
    JOIN EmployeeFundH h ON h.Oid = f.EmployeeFundH
    WHERE f.GCRecord IS NULL AND h.GCRecord IS NULL AND ISNULL(f.FundStatus, 0) = 0
          AND (f.StartDate IS NULL OR f.StartDate < @Next) AND (f.EndDate IS NULL OR f.EndDate >= @From)

    INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], Account, Fund,
           CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), f.S, h.NativeName, f.Amount, f.Amount, -3, 8, 8, h.AccountOfEmployeeFundH, h.FundOfEmployeeFundH, @User, GETDATE(), 0
    FROM #F f JOIN EmployeeFundH h ON h.Oid = f.H
    WHERE f.Amount <> 0

    INSERT INTO EmployeeFundD (Oid, SerialNo, Employee, salaryMonth, Amount, SharedBy, Total, Currency, TransactionType, TransationDate,
           EmployeeFundH, Automatic, CRUser, CRDate, OptimisticLockField)
    SELECT NEWID(), (SELECT ISNULL(MAX(SerialNo), 0) FROM EmployeeFundD) + ROW_NUMBER() OVER (ORDER BY f.E), f.E, @Month, f.Amount, 0,
           f.Amount, h.EmployeeFundCurrency, 1, GETDATE(), f.H, 1, @User, GETDATE(), 0
    FROM #F f JOIN EmployeeFundH h ON h.Oid = f.H
    WHERE f.Amount <> 0

    -- The saving fund, when the general settings turn it on: a value or a percent of the basic.
    IF @SavingOn = 1
        INSERT INTO EmployeeSalaryItem (Oid, EmployeeSalaryD, NativeName, Amount, TransAmount, TransType, ItemType, [Order], Account,
               CRUser, CRDate, OptimisticLockField)
        SELECT NEWID(), s.D, @SavingName,
               CASE WHEN e.SavingFundsTypes = 1 THEN s.Basic * ISNULL(e.SavingEmployeeSharePercent, 0) / 100
                    ELSE ISNULL(e.SavingEmployeeShareValue, 0) END,
               CASE WHEN e.SavingFundsTypes = 1 THEN s.Basic * ISNULL(e.SavingEmployeeSharePercent, 0) / 100
                    ELSE ISNULL(e.SavingEmployeeShareValue, 0) END,
               -3, 9, 9, (SELECT TOP 1 AccountOfSavingFund FROM GeneralSetting), @User, GETDATE(), 0
        FROM #S s JOIN HrEmployee e ON e.Oid = s.E
        WHERE (e.SavingFundsTypes = 1 AND ISNULL(e.SavingEmployeeSharePercent, 0) <> 0)
              OR (ISNULL(e.SavingFundsTypes, 0) = 0 AND ISNULL(e.SavingEmployeeShareValue, 0) <> 0)

    -- Each item is reported under its note (the total salary report's columns): its name where it has none.
    UPDATE EmployeeSalaryItem SET Note = NativeName WHERE Note IS NULL AND EmployeeSalaryD IN (SELECT D FROM #S)

    -- The line's totals from its items.
    UPDATE EmployeeSalaryD SET
        Bonuses = (SELECT ISNULL(SUM(Amount), 0) FROM EmployeeSalaryItem i WHERE i.EmployeeSalaryD = EmployeeSalaryD.Oid AND i.TransType > 0 AND i.ItemType <> 0),
        Deductions = (SELECT ISNULL(SUM(Amount), 0) FROM EmployeeSalaryItem i WHERE i.EmployeeSalaryD = EmployeeSalaryD.Oid AND i.TransType < 0),
        CurrentLoans = (SELECT ISNULL(SUM(Amount), 0) FROM EmployeeSalaryItem i WHERE i.EmployeeSalaryD = EmployeeSalaryD.Oid AND i.ItemType = 7),
        FundSavingAmount = (SELECT ISNULL(SUM(Amount), 0) FROM EmployeeSalaryItem i WHERE i.EmployeeSalaryD = EmployeeSalaryD.Oid AND i.ItemType = 9),
        StalledLoans = (SELECT ISNULL(SUM(InstallmentAmount), 0) FROM EmployeeLoanH l WHERE l.HrEmployee = EmployeeSalaryD.HrEmployee
                        AND l.GCRecord IS NULL AND l.Status = 1 AND ISNULL(l.Paid, 0) = 0 AND l.TemporaryStopped = 1),
        TaxAmount = 0
    WHERE EmployeeSalaryH = @H

    UPDATE EmployeeSalaryD SET TotalSalary = BasicSalary + Bonuses, TotalSalaryForTax = BasicSalary + Bonuses,
                               NetSalary = BasicSalary + Bonuses - Deductions, NetSalaryForTax = BasicSalary + Bonuses - Deductions
    WHERE EmployeeSalaryH = @H

    DROP TABLE #S
    DROP TABLE #L
    DROP TABLE #F
END
