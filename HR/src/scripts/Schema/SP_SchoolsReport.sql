CREATE OR ALTER PROCEDURE SP_SchoolsReport @Year int, @Month int, @branchOid varchar(38), @EmployeeName nvarchar(255), @SubDepartment nvarchar(38)
AS
BEGIN
    -- The monthly attendance sheet from the time cards: per employee (of the branch, name and
    -- sub-department when given) a mark for each day of the month - the working table's symbol
    -- on a day worked, absent, holiday, vacation, deducted, in task, leave or exempt - and the
    -- counts of each, the vacation days by kind (annual, sick, unpaid, or the kind named in the
    -- vacation type's name) and the days worked late (short of the required time).
    SET NOCOUNT ON
    DECLARE @From datetime, @Next datetime
    SET @From = DATEADD(month, (@Year - 1900) * 12 + @Month - 1, CONVERT(datetime, '1900-01-01'))
    SET @Next = DATEADD(month, 1, @From)
    CREATE TABLE #D (E uniqueidentifier, DayNo int, Sym nvarchar(20), Kind nvarchar(30))
    INSERT INTO #D (E, DayNo, Sym, Kind)
    SELECT t.HrEmployee, DATEPART(day, t.DateOfIn),
           CASE t.DayStatus WHEN 0 THEN N'ع' WHEN 2 THEN N'إ' WHEN 3 THEN N'خ' WHEN 4 THEN N'غد' WHEN 5 THEN N'م' WHEN 6 THEN N'ف'
                ELSE CASE WHEN t.ActionInText IS NULL THEN N'غ' ELSE ISNULL(w.TableSymbol, N'ح') END END,
           CASE t.DayStatus WHEN 0 THEN 'Holiday' WHEN 3 THEN 'Deduction' WHEN 5 THEN 'InTask'
                WHEN 2 THEN CASE WHEN vt.Oid IS NULL THEN 'Other'
                                 WHEN ISNULL(vt.DiscountRateOfSickLeave, 0) > 0 THEN 'sickleave'
                                 WHEN ISNULL(vt.IsPaid, 0) = 0 THEN 'NotPaiedVacation'
                                 WHEN vn.NativeName LIKE N'%تعويض%' THEN 'CompensationVacation'
                                 WHEN vn.NativeName LIKE N'%أمومة%' THEN 'motherhoodvacation'
                                 WHEN vn.NativeName LIKE N'%حادث%' THEN 'IncedantVacation'
                                 WHEN vn.NativeName LIKE N'%توقف%' THEN 'StopWorkVacation'
                                 WHEN vn.NativeName LIKE N'%حج%' THEN 'HajVacation'
                                 WHEN vn.NativeName LIKE N'%مناسب%' THEN 'EventsVacation'
                                 WHEN vn.NativeName LIKE N'%دراس%' THEN 'StudyVacation'
                                 WHEN vn.NativeName LIKE N'%إعار%' THEN 'BorrowVacation'
                                 WHEN vn.NativeName LIKE N'%أسير%' THEN 'PrisonerVacation'
                                 WHEN vn.NativeName LIKE N'%نقل%' THEN 'TransVacation'
                                 WHEN ISNULL(vt.DiscountRateOfAnnualLeave, 0) > 0 THEN 'AnualVacation'
                                 ELSE 'Other' END
                ELSE CASE WHEN t.ActionInText IS NULL AND t.DayStatus = 1 THEN 'NotCheck'
                          WHEN ISNULL(t.TotalLossTimeMinutes, 0) > 0 THEN 'Late' ELSE 'WorkDay' END END
    FROM TimesEmployeeTable t
    LEFT JOIN WorkingTable w ON w.Oid = t.WorkingTable
    LEFT JOIN Vacation v ON v.Oid = (SELECT TOP 1 x.Oid FROM Vacation x JOIN BasicDefinition xb ON xb.Oid = x.Oid
                                     WHERE x.HrEmployee = t.HrEmployee AND x.HrOpinion = 1 AND xb.GCRecord IS NULL
                                     AND CONVERT(date, x.StartDate) <= CONVERT(date, t.DateOfIn) AND CONVERT(date, x.EndDate) >= CONVERT(date, t.DateOfIn))
    LEFT JOIN VacationType vt ON vt.Oid = v.VacationType
    LEFT JOIN BasicDefinitionObject vn ON vn.Oid = v.VacationType
    WHERE t.GCRecord IS NULL AND t.DateOfIn >= @From AND t.DateOfIn < @Next

    SELECT tb.NativeName AS EmployeeName,
           MAX(CASE WHEN DayNo = 1 THEN Sym END) AS [1],
           MAX(CASE WHEN DayNo = 2 THEN Sym END) AS [2],
           MAX(CASE WHEN DayNo = 3 THEN Sym END) AS [3],
           MAX(CASE WHEN DayNo = 4 THEN Sym END) AS [4],
           MAX(CASE WHEN DayNo = 5 THEN Sym END) AS [5],
           MAX(CASE WHEN DayNo = 6 THEN Sym END) AS [6],
           MAX(CASE WHEN DayNo = 7 THEN Sym END) AS [7],
           MAX(CASE WHEN DayNo = 8 THEN Sym END) AS [8],
           MAX(CASE WHEN DayNo = 9 THEN Sym END) AS [9],
           MAX(CASE WHEN DayNo = 10 THEN Sym END) AS [10],
           MAX(CASE WHEN DayNo = 11 THEN Sym END) AS [11],
           MAX(CASE WHEN DayNo = 12 THEN Sym END) AS [12],
           MAX(CASE WHEN DayNo = 13 THEN Sym END) AS [13],
           MAX(CASE WHEN DayNo = 14 THEN Sym END) AS [14],
           MAX(CASE WHEN DayNo = 15 THEN Sym END) AS [15],
           MAX(CASE WHEN DayNo = 16 THEN Sym END) AS [16],
           MAX(CASE WHEN DayNo = 17 THEN Sym END) AS [17],
           MAX(CASE WHEN DayNo = 18 THEN Sym END) AS [18],
           MAX(CASE WHEN DayNo = 19 THEN Sym END) AS [19],
           MAX(CASE WHEN DayNo = 20 THEN Sym END) AS [20],
           MAX(CASE WHEN DayNo = 21 THEN Sym END) AS [21],
           MAX(CASE WHEN DayNo = 22 THEN Sym END) AS [22],
           MAX(CASE WHEN DayNo = 23 THEN Sym END) AS [23],
           MAX(CASE WHEN DayNo = 24 THEN Sym END) AS [24],
           MAX(CASE WHEN DayNo = 25 THEN Sym END) AS [25],
           MAX(CASE WHEN DayNo = 26 THEN Sym END) AS [26],
           MAX(CASE WHEN DayNo = 27 THEN Sym END) AS [27],
           MAX(CASE WHEN DayNo = 28 THEN Sym END) AS [28],
           MAX(CASE WHEN DayNo = 29 THEN Sym END) AS [29],
           MAX(CASE WHEN DayNo = 30 THEN Sym END) AS [30],
           MAX(CASE WHEN DayNo = 31 THEN Sym END) AS [31],
           CONVERT(varchar(10), SUM(CASE WHEN Kind IN ('WorkDay', 'Late') THEN 1 ELSE 0 END)) AS WorkDay,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'InTask' THEN 1 ELSE 0 END)) AS InTask,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'Deduction' THEN 1 ELSE 0 END)) AS Deduction,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'AnualVacation' THEN 1 ELSE 0 END)) AS AnualVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'sickleave' THEN 1 ELSE 0 END)) AS sickleave,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'CompensationVacation' THEN 1 ELSE 0 END)) AS CompensationVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'motherhoodvacation' THEN 1 ELSE 0 END)) AS motherhoodvacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'NotPaiedVacation' THEN 1 ELSE 0 END)) AS NotPaiedVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'Other' THEN 1 ELSE 0 END)) AS Other,
           e.CardNo AS EmployeeId,
           (SELECT NativeName FROM Branch WHERE Oid = e.Branch) AS branch,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'Late' THEN 1 ELSE 0 END)) AS Late,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'NotCheck' THEN 1 ELSE 0 END)) AS NotCheck,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'IncedantVacation' THEN 1 ELSE 0 END)) AS IncedantVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'StopWorkVacation' THEN 1 ELSE 0 END)) AS StopWorkVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'HajVacation' THEN 1 ELSE 0 END)) AS HajVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'EventsVacation' THEN 1 ELSE 0 END)) AS EventsVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'StudyVacation' THEN 1 ELSE 0 END)) AS StudyVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'BorrowVacation' THEN 1 ELSE 0 END)) AS BorrowVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'PrisonerVacation' THEN 1 ELSE 0 END)) AS PrisonerVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'TransVacation' THEN 1 ELSE 0 END)) AS TransVacation,
           CONVERT(varchar(10), SUM(CASE WHEN Kind = 'Holiday' THEN 1 ELSE 0 END)) AS Holiday
    FROM #D d
    JOIN HrEmployee e ON e.Oid = d.E
    JOIN tblEmployee tb ON tb.Oid = e.Oid
    WHERE (ISNULL(@branchOid, '') = '' OR e.Branch = @branchOid)
          AND (ISNULL(@EmployeeName, '') = '' OR tb.NativeName = @EmployeeName)
          AND (ISNULL(@SubDepartment, '') = '' OR e.SubDepartment = @SubDepartment)
    GROUP BY d.E, tb.NativeName, e.CardNo, e.Branch
    ORDER BY tb.NativeName
    DROP TABLE #D
END
