' Models one employee's leave request. The request passes from a supervisor opinion to an HR
' opinion, and those opinions decide which fields and whether the Delete action stay editable.
' Property changes run checks through OnChanged. A new employee copies that employee's details and
' recomputes balances. A change of dates or type reruns the overlap check, the month-crossing
' check and the balance computation, all by raw SQL against the Vacation and
' EmployeeVacationBalance tables. The checks leave their results in ErrorLevel and amountNotTaken.
' OnSaving and OnSaved consume these, so the last check decides whether a save is refused or
' followed by a balance row.
Imports System
Imports DevExpress.Data.Filtering
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.FileAttachment
Imports DevExpress.ExpressApp.Security.Strategy

''' <summary>
''' The numeric criteria follow OpinionList order: 0 Waitting, 1 Acceptable, 2 Reject. While the
''' supervisor is still waiting, the HR fields are hidden behind disabled empty space. They are
''' enabled after acceptance and disabled after rejection. Once HrOpinion leaves 0, every view item
''' is disabled. Delete is disabled after HR acceptance or once SalaryMonth is above 0.
''' </summary>
<DefaultClassOptions()> _
<ImageNameAttribute("BO_Contract")> _
<Appearance("EmployeeForm", AppearanceItemType:="ViewItem", TargetItems:="HrName , HrNotes , HrOpinion", Criteria:="SupervisorOpinion = 2", Context:="Any", Enabled:=False, Priority:=0)> _
<Appearance("EmployeeForm1", AppearanceItemType:="ViewItem", TargetItems:="HrName , HrNotes , HrOpinion", Criteria:="SupervisorOpinion = 1", Context:="Any", Enabled:=True, Priority:=0)> _
<Appearance("SupervisorAccept1", TargetItems:="Delete", AppearanceItemType:="Action", Context:="Any", Criteria:="SalaryMonth > 0", Enabled:=False, Priority:=0)> _
<Appearance("HrAccept1", TargetItems:="Delete", AppearanceItemType:="Action", Context:="Any", Criteria:="HrOpinion = 1", Enabled:=False, Priority:=0)> _
<Appearance("HrAcceptDisableDelete", TargetItems:="Delete", AppearanceItemType:="Action", Context:="Any", Criteria:="HrOpinion = 1", Enabled:=False, Priority:=0)> _
<Appearance("VacationsStatus", AppearanceItemType:="ViewItem", TargetItems:="HrName , HrNotes , HrOpinion", Criteria:="SupervisorOpinion = 0", Context:="Any", Visibility:=ViewItemVisibility.ShowEmptySpace, Enabled:=False, Priority:=0)> _
<Appearance("VacationNotWaiting", Context:="Any", AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="HrOpinion <> 0", Visibility:=ViewItemVisibility.ShowEmptySpace, Enabled:=False, Priority:=0)> _
Public Class Vacation
    Inherits BasicDefinition
    ''' <summary>
    ''' Result of the last check run: 0 none, 1 overlap with an approved leave, 2
    ''' salary-discounted Other leave crossing a month. OnSaving turns 1 and 2 into an
    ''' exception. CheckHasVacation overwrites the value; CheckPeriod clears only its own level
    ''' 2. On date changes CheckPeriod runs after CheckHasVacation.
    ''' </summary>
    Private ErrorLevel As Integer = 0
    ''' <summary>
    ''' The excess over the group maximum that the last onDatesChange found, as a negative DaysNo;
    ''' OnSaved writes it as a balance row when this record is saved.
    ''' </summary>
    Private amountNotTaken As Double = 0
    Public Sub New(session As DevExpress.Xpo.Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The number taken here is only a preview. OnSaving reads MAX(SerialNo) again for new
        ' objects, so the request gets the number current at save time.
        SerialNo = 1 + Session.Evaluate(GetType(Vacation), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        SubmissionDate = DateTime.Now
        ' Waitting is 0, the same as the field default, so these assignments raise no change and
        ' leave both opinion timestamps unset.
        SupervisorOpinion = OpinionList.Waitting
        HrOpinion = OpinionList.Waitting
        ' The employee is looked up with the current user's key, so this finds someone only where
        ' the HrEmployee row shares that key. If the lookup fails, On Error Resume Next leaves
        ' HrEmployee empty. A successful assignment raises OnChanged, which copies the employee
        ' details and runs the overlap check with the dates still at their defaults.
        If Not SecuritySystem.CurrentUser Is Nothing Then
            On Error Resume Next
            Dim currentEmployee As HrEmployee = Session.GetObjectByKey(Of HrEmployee)(Session.GetKeyValue(SecuritySystem.CurrentUser))
            HrEmployee = currentEmployee
        End If
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Values read from the database also pass through OnChanged. Returning here keeps stored
        ' requests from rerunning the SQL checks and overwriting their stored balances on every
        ' load.
        If IsLoading Then Return
        ' An exception in any step stops the rest of that case and is discarded, for example when
        ' VacationType or HrEmployee is still empty. ErrorLevel then keeps the value the last
        ' completed check left.
        Try
            Select Case propertyName
                ' onEmployeeChange runs first because it also recomputes the balances. The overlap
                ' check then uses the new employee's Oid.
                Case "HrEmployee"
                    onEmployeeChange()
                    CheckHasVacation()
                Case "SupervisorOpinion"
                    onSupervisorOpinionChange()
                Case "HrOpinion"
                    onHrOpinionChange()
                ' Either end of the range feeds the overlap check, the month-crossing rule and the
                ' day counts, so each date change reruns all three.
                Case "StartDate"
                    CheckHasVacation()
                    CheckPeriod()
                    onDatesChange()
                Case "EndDate"
                    CheckHasVacation()
                    CheckPeriod()
                    onDatesChange()
                ' The temporary dates only feed the balance warning, through y in onDatesChange.
                ' They change neither ErrorLevel nor DaysNumber.
                Case "TempEndDate"
                    onDatesChange()
                Case "TempStartDate"
                    onDatesChange()
                ' Overlap doesn't depend on the type, so only the month-crossing rule and the
                ' type-weighted day counts are recomputed.
                Case "VacationType"
                    CheckPeriod()
                    onDatesChange()
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Throwing here aborts the save. The request stays unsaved until a later change reruns the
    ''' checks and clears ErrorLevel.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        If (ErrorLevel = 1) Then
            Throw New Exception("يوجد إجازة أخرى في نفس الفترة")
        End If
        If (ErrorLevel = 2) Then
            Throw New Exception("لا يمكن إنشاء إجازة غير مدفوعة الراتب لأكثر من شهر")
        End If
        ' Only new objects are renumbered; an existing request keeps its number on later saves.
        If Session.IsNewObject(Me) Then
            SerialNo = 1 + Session.Evaluate(GetType(Vacation), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
        End If
    End Sub
    ''' <summary>
    ''' Only the Other kind with a salary discount is restricted. A leave from the 28th of one month
    ''' to the 2nd of the next has differing months, so ErrorLevel becomes 2. A leave from the 1st
    ''' to the 31st of a single month passes. Years are compared too, so the same month number in
    ''' two different years also fails.
    ''' </summary>
    Private Sub CheckPeriod()
        If ErrorLevel = 2 Then ErrorLevel = 0
        If VacationType.TheType = HR.VacationType.VacationTypeList.Other And VacationType.DiscountRateOfSalary > 0 Then
            If StartDate.Month <> EndDate.Month Or StartDate.Year <> EndDate.Year Then
                ErrorLevel = 2
            End If
        End If
    End Sub
    ''' <summary>
    ''' Counts this employee's approved leaves (HrOpinion 1) that overlap the requested range, with
    ''' times dropped through CONVERT(date). The three OR clauses catch an existing leave containing
    ''' the start, one containing the end, and one lying wholly inside the range. Example: an
    ''' approved leave from the 10th to the 20th and a request from the 15th to the 25th meet the
    ''' first clause, so the count is 1. Dates are built as year-month-day text without zero
    ''' padding.
    ''' </summary>
    Private Sub CheckHasVacation()
        Dim x As Short = Session.ExecuteScalar(" select COUNT(*) " & _
                        " from Vacation   where HrOpinion =  1  and ( " & _
                        " (CONVERT(date,startdate) <= CONVERT(date,'" & StartDate.Year.ToString & "-" & StartDate.Month.ToString & "-" & StartDate.Day.ToString & "') " & _
                        " and CONVERT(date,EndDate) >= CONVERT(date,'" & StartDate.Year.ToString & "-" & StartDate.Month.ToString & "-" & StartDate.Day.ToString & "')) " & _
                        " or " & _
                        " (CONVERT(date,startdate) <= CONVERT(date,'" & EndDate.Year.ToString & "-" & EndDate.Month.ToString & "-" & EndDate.Day.ToString & "') " & _
                        " and CONVERT(date,EndDate) >= CONVERT(date,'" & EndDate.Year.ToString & "-" & EndDate.Month.ToString & "-" & EndDate.Day.ToString & "')) " & _
                        " or " & _
                        " (CONVERT(date,startdate) >= CONVERT(date,'" & StartDate.Year.ToString & "-" & StartDate.Month.ToString & "-" & StartDate.Day.ToString & "') " & _
                        " and CONVERT(date,EndDate) <= CONVERT(date,'" & EndDate.Year.ToString & "-" & EndDate.Month.ToString & "-" & EndDate.Day.ToString & "')) " &
                        " )  and HrEmployee = '" & HrEmployee.Oid.ToString & "' ")
        ' A match shows a localized warning at once and also blocks the save through ErrorLevel.
        If x > 0 Then
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "DublicateInVacation"))
            ErrorLevel = 1
        Else
            ErrorLevel = 0
        End If
    End Sub
    ''' <summary>
    ''' Computes this request's day counts and the employee's remaining annual-leave balance,
    ''' projecting accrual to the year's end. It only warns and never sets ErrorLevel, so an
    ''' exceeded balance doesn't block a save.
    ''' </summary>
    Private Sub onDatesChange()
        amountNotTaken = 0
        ' The Month column is read as year × 100 + month. Modulo 100 gives the month, and integer
        ' division by 100 gives the year of the latest row of any employee.
        Dim MonthNumber As Integer = Session.ExecuteScalar("select MAX(isnull(Month,0)) %100 from EmployeeVacationBalance")
        Dim YearNumber As Integer = Session.ExecuteScalar("select MAX(isnull(Month,0)) /100 from EmployeeVacationBalance")
        ' Days are counted inclusively and weighted by the type's annual-leave percentage. The 1st
        ' to the 10th gives DateDiff 9, plus 1 makes 10 days, and a rate of 50 counts 5. x and
        ' DaysNumber get the same value; y does the same for the temporary range.
        Dim x = (DateAndTime.DateDiff(DateInterval.Day, StartDate, EndDate) + 1) * (VacationType.DiscountRateOfAnnualLeave / 100) 'هنا نحسب قيمة متغير اليوم
        Dim y = (DateAndTime.DateDiff(DateInterval.Day, TempStartDate, TempEndDate) + 1) * (VacationType.DiscountRateOfAnnualLeave / 100) 'هنا نحسب قيمة متغير اليوم
        DaysNumber = (DateAndTime.DateDiff(DateInterval.Day, StartDate, EndDate) + 1) * (VacationType.DiscountRateOfAnnualLeave / 100) 'هنا نحسب قيمة متغير اليوم
        ' The inclusive day count with no rate applied: a 10-day leave gives 10 whatever its type.
        DaysNumberForNonAnnual = (DateAndTime.DateDiff(DateInterval.Day, StartDate, EndDate) + 1) 'هنا نحسب قيمة متغير اليوم
        Dim CurrentBalance As Double
        Dim SumOfDays As Double
        ' Adds the accrual still to come this year, at the group's DaysNo / 12 per month, to the
        ' employee's recorded rows. When the latest row falls in the current year, only the months
        ' after its month count: with DaysNo 24 and latest month 6, (12 − 6) × 2 = 12 days. That
        ' latest month is taken from all employees' rows, not only this employee's.
        If YearNumber = DateTime.Now.Year Then
            SumOfDays = Session.ExecuteScalar("select SUM(DaysNo)" & _
                                              "    + ((12 - (select MAX(isnull(Month,0)) from EmployeeVacationBalance)%100) * ((" & HrEmployee.VacationGroup.DaysNo & ") / 12.0))" & _
                                              " from EmployeeVacationBalance where hremployee = '" & HrEmployee.Oid.ToString & "'")
        Else
            ' Otherwise the current month itself is also counted as still to come: in month 3 with
            ' DaysNo 24, (12 − (3 − 1)) × 2 = 20 days.
            SumOfDays = Session.ExecuteScalar("select SUM(DaysNo)" & _
                                              "    + ((12 - (" & DateTime.Now.Month & "-1)) * ((" & HrEmployee.VacationGroup.DaysNo & ") / 12.0))" & _
                                              " from EmployeeVacationBalance where hremployee = '" & HrEmployee.Oid.ToString & "'")
        End If
        ' Consumed days are the summed DaysNumber of this employee's approved leaves that have no
        ' SalaryMonth yet and whose type has a positive annual-leave rate. The outer ISNULL turns
        ' no matching rows into 0.
        Dim ConsumedBalan As String = "select ISNULL( sum(ISNULL(DaysNumber,0)) ,0) from Vacation" & _
                                      " where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0) " & _
                                      " and hremployee = '" & HrEmployee.Oid.ToString & "' and HrOpinion = 1"

        Dim ConsumedBalance As Double = Session.ExecuteScalar(ConsumedBalan)
        CurrentBalance = SumOfDays - ConsumedBalance
        ' Caps the balance at the group maximum. The excess is kept as a balance row with a
        ' negative DaysNo: a balance of 35 against a maximum of 30 gives -5. The row is written by
        ' OnSaved with the save of this record; until then each run finds the amount again.
        If CurrentBalance > HrEmployee.VacationGroup.MaximumDaysNo Then
            amountNotTaken = HrEmployee.VacationGroup.MaximumDaysNo - CurrentBalance
            CurrentBalance = HrEmployee.VacationGroup.MaximumDaysNo
        End If
        ' VacationBalance is the capped projection minus this request. CurrentVacationBalance
        ' uses recorded rows and the excess not yet written, without projection, minus consumed
        ' days and this request.
        VacationBalance = CurrentBalance - DaysNumber
        ' Example: recorded rows of 30, 8 consumed, a request of 5 and an excess of −5 give 30 − 8
        ' − 5 − 5 = 12. amountNotTaken is never positive, so adding it subtracts.
        CurrentVacationBalance = Session.ExecuteScalar("select SUM(DaysNo) from EmployeeVacationBalance where hremployee = '" & HrEmployee.Oid.ToString & "'") - Session.ExecuteScalar("(select ISNULL( sum(ISNULL(DaysNumber,0)) ,0) from Vacation" & _
                                      " where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0) " & _
                                      " and HrOpinion = 1 and hremployee = '" & HrEmployee.Oid.ToString & "')") - DaysNumber + amountNotTaken
        ' Both the main and the temporary range are compared with the capped balance. With a
        ' balance of 12, a 15-day weighted request shows the message, but nothing else changes.
        If x > CurrentBalance Or y > CurrentBalance Then
            XtraMessageBox.Show(CaptionHelper.GetLocalizedText("Messages", "VacationsAreOver"))
        End If

    End Sub
    ''' <summary>
    ''' Writes the excess found by the last onDatesChange as a balance row for this employee. The
    ''' row gets Month 0, which can't raise the MAX(Month) that onDatesChange reads, and a serial
    ''' number one above the table's maximum.
    ''' </summary>
    Protected Overrides Sub OnSaved()
        MyBase.OnSaved()
        If amountNotTaken <> 0 Then
            Session.ExecuteNonQuery("INSERT INTO [EmployeeVacationBalance] " & _
       "([Oid] " & _
       ",[SerialNo] " & _
       ",[VacationType] " & _
       ",[HrEmployee] " & _
       ",[DaysNo] " & _
       ",[SubmissionDate] " & _
       ",[Month] " & _
       ",[Notes])" & _
 "VALUES " & _
       "(NEWID() " & _
       ",(select max(isnull(serialNo,0)) + 1 from EmployeeVacationBalance) " & _
       ",1 " & _
       ", '" & HrEmployee.Oid.ToString & "' " & _
       "," & amountNotTaken & " " & _
       ",GETDATE() " & _
       ",0 " & _
       ",N'تجاوز الحد الأقصى')")
            ' Resetting keeps a later save from inserting the same excess again unless
            ' onDatesChange finds it anew.
            amountNotTaken = 0
        End If
    End Sub
    ''' <summary>
    ''' Each opinion stamps its own change time. These run only for real edits, because OnChanged
    ''' returns early while loading.
    ''' </summary>
    Private Sub onSupervisorOpinionChange()
        SupervisorSubmissionDate = DateTime.Now
    End Sub
    Private Sub onHrOpinionChange()
        HrSubmissionDate = DateTime.Now
    End Sub
    ''' <summary>
    ''' Copies the employee's card number, hire date, job title and subdepartment supervisor, then
    ''' recomputes balances. An empty employee clears these fields and zeroes both balances. A
    ''' missing JobTitle or SubDepartment throws before onDatesChange; OnChanged discards the
    ''' exception, and the fields after that point stay unchanged.
    ''' </summary>
    Private Sub onEmployeeChange()
        If Not IsNothing(HrEmployee) Then
            EmployeeCardNo = HrEmployee.CardNo
            EmployeeHireDate = HrEmployee.HireDate
            EmployeeJobTitle = HrEmployee.JobTitle.NativeName
            Supervisor = HrEmployee.SubDepartment.Supervisor
            onDatesChange()
        Else
            EmployeeCardNo = Nothing
            EmployeeHireDate = Nothing
            EmployeeJobTitle = Nothing
            Supervisor = Nothing
            VacationBalance = 0
            CurrentVacationBalance = 0
        End If

    End Sub
    Private _hrEmployee As HrEmployee
    ''' <summary>
    ''' Required at save. Every check reads this employee's Oid, so until it is set those checks
    ''' throw and OnChanged discards them.
    ''' </summary>
    <Association("Vacations-HrEmployee")> _
    <RuleRequiredField("EmployeeVacationRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    Private _employeeCardNo As String
    Public Property EmployeeCardNo() As String
        Get
            Return _employeeCardNo
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeCardNo", _employeeCardNo, value)
        End Set
    End Property
    Private _employeeJobTitle As String
    Public Property EmployeeJobTitle() As String
        Get
            Return _employeeJobTitle
        End Get
        Set(ByVal value As String)
            SetPropertyValue("EmployeeJobTitle", _employeeJobTitle, value)
        End Set
    End Property
    Private _employeeHireDate As DateTime
    Public Property EmployeeHireDate() As DateTime
        Get
            Return _employeeHireDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("EmployeeHireDate", _employeeHireDate, value)
        End Set
    End Property
    Private _serialNo As Long
    Private _vacationType As VacationType

    ''' <summary>
    ''' Its TheType and rates drive CheckPeriod and every day count in onDatesChange.
    ''' </summary>
    <Association("Vacations-VacationType")> _
     <RuleRequiredField("Vacations-VacationTypeRequired", DefaultContexts.Save, _
      "Vacation Type is Required")> _
    Public Property VacationType() As VacationType
        Get
            Return _vacationType
        End Get
        Set(value As VacationType)
            SetPropertyValue("VacationType", _vacationType, value)
        End Set
    End Property
    ''' <summary>
    ''' Refreshed only by onDatesChange or onEmployeeChange, so the stored figure reflects the last
    ''' date, type or employee change, not the save.
    ''' </summary>
    Private _vacationBalance As Double
    <VisibleInListView(False)> _
    <VisibleInLookupListView(False)> _
    Public Property VacationBalance() As Double
        Get
            Return _vacationBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("VacationBalance", _vacationBalance, value)
        End Set
    End Property
    Private _currentVacationBalance As Double
    Public Property CurrentVacationBalance() As Double
        Get
            Return _currentVacationBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("CurrentVacationBalance", _currentVacationBalance, value)
        End Set
    End Property
    Private _submissionDate As DateTime
    Public Property SubmissionDate() As DateTime
        Get
            Return _submissionDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property
    Private _startDate As DateTime
    <RuleRequiredField("StartDateRequired", DefaultContexts.Save, _
       "Start Date is Required")> _
    Public Property StartDate() As DateTime
        Get
            Return _startDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Private _endDate As DateTime
    <RuleRequiredField("EndDateRequired", DefaultContexts.Save, _
       "End Date is Required")> _
    Public Property EndDate() As DateTime
        Get
            Return _endDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property

    Private _notes As String
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property


    Private _supervisor As HrEmployee
    Public Property Supervisor() As HrEmployee
        Get
            Return _supervisor
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("Supervisor", _supervisor, value)
        End Set
    End Property
    ''' <summary>
    ''' Stored as the OpinionList number that the appearance criteria compare with 0, 1 and 2.
    ''' </summary>
    Private _supervisorOpinion As OpinionList
    Public Property SupervisorOpinion() As OpinionList
        Get
            Return _supervisorOpinion
        End Get
        Set(ByVal value As OpinionList)
            SetPropertyValue("SupervisorOpinion", _supervisorOpinion, value)
        End Set
    End Property
    Private _supervisorSubmissionDate As DateTime
    Public Property SupervisorSubmissionDate() As DateTime
        Get
            Return _supervisorSubmissionDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("SupervisorSubmissionDate", _supervisorSubmissionDate, value)
        End Set
    End Property
    Private _supervisorNotes As String
    Public Property SupervisorNotes() As String
        Get
            Return _supervisorNotes
        End Get
        Set(value As String)
            SetPropertyValue("SupervisorNotes", _supervisorNotes, value)
        End Set
    End Property

    Private _hrName As String
    Public Property HrName() As String
        Get
            Return _hrName
        End Get
        Set(value As String)
            SetPropertyValue("HrName", _hrName, value)
        End Set
    End Property
    ''' <summary>
    ''' Value 1 is what the overlap and consumed-balance queries treat as an approved leave. Any
    ''' non-zero value disables every view item.
    ''' </summary>
    Private _hrOpinion As OpinionList
    Public Property HrOpinion() As OpinionList
        Get
            Return _hrOpinion
        End Get
        Set(ByVal value As OpinionList)
            SetPropertyValue("HrOpinion", _hrOpinion, value)
        End Set
    End Property
    Private _hrSubmissionDate As DateTime
    Public Property HrSubmissionDate() As DateTime
        Get
            Return _hrSubmissionDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("HrSubmissionDate", _hrSubmissionDate, value)
        End Set
    End Property
    Private _hrNotes As String
    Public Property HrNotes() As String
        Get
            Return _hrNotes
        End Get
        Set(value As String)
            SetPropertyValue("HrNotes", _hrNotes, value)
        End Set
    End Property
    Private _address As String
    Public Property Address() As String
        Get
            Return _address
        End Get
        Set(value As String)
            SetPropertyValue("Address", _address, value)
        End Set
    End Property

    Private _phoneNo As String
    Public Property PhoneNo() As String
        Get
            Return _phoneNo
        End Get
        Set(value As String)
            SetPropertyValue("PhoneNo", _phoneNo, value)
        End Set
    End Property
    Private _alternativePhoneNo As String
    Public Property AlternativePhoneNo() As String
        Get
            Return _alternativePhoneNo
        End Get
        Set(value As String)
            SetPropertyValue("AlternativePhoneNo", _alternativePhoneNo, value)
        End Set
    End Property
    ''' <summary>
    ''' A second range whose weighted day count, y in onDatesChange, only triggers the balance
    ''' warning.
    ''' </summary>
    Private _tempStartDate As DateTime
    Public Property TempStartDate() As DateTime
        Get
            Return _tempStartDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("TempStartDate", _tempStartDate, value)
        End Set
    End Property
    Private _tempEndDate As DateTime
    Public Property TempEndDate() As DateTime
        Get
            Return _tempEndDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("TempEndDate", _tempEndDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Weighted day count set by onDatesChange. Once HR accepts, and while SalaryMonth is 0, it is
    ''' summed into consumed balance.
    ''' </summary>
    Private _daysNumber As Double
    Public Property DaysNumber() As Double
        Get
            Return _daysNumber
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DaysNumber", _daysNumber, value)
        End Set
    End Property

    ''' <summary>
    ''' At 0 this leave stays in the consumed-balance sums; above 0 it disables Delete.
    ''' </summary>
    <VisibleInDetailView(False)> _
   <VisibleInListView(False)> _
   <VisibleInLookupListView(False)> _
    Public Property SalaryMonth As Integer
        Get
            Return _salaryMonth
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SalaryMonth", _salaryMonth, value)
        End Set
    End Property

    Private _salaryMonth As Integer
    Public Property AlternativeEmployee() As HrEmployee
        Get
            Return _alternativeEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("AlternativeEmployee", _alternativeEmployee, value)
        End Set
    End Property
    Private _alternativeEmployee As HrEmployee
        <VisibleInListView(False)> _
        <VisibleInLookupListView(False)> _
    Public Property DaysNumberForNonAnnual() As Double
        Get
            Return _daysNumberForNonAnnual
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DaysNumberForNonAnnual", _daysNumberForNonAnnual, value)
        End Set
    End Property
    Private _daysNumberForNonAnnual As Double
    ''' <summary>
    ''' Member order fixes the stored values 0, 1 and 2 that the appearance criteria and the SQL
    ''' HrOpinion = 1 depend on, so reordering or inserting members changes their meaning.
    ''' </summary>
    Public Enum OpinionList
        Waitting
        Acceptable
        Reject
    End Enum
End Class
