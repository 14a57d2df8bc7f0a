' Stores one employee's end-of-service settlement as an XPO persistent object and recalculates its
' amounts whenever the employee, end-of-service date or settlement type changes. OnChanged sends
' those three changes to OnChangeEmployee, which copies the hire date, runs raw SQL scalar queries
' against the session for salary, vacation, loan and fund figures, then derives the gratuity and
' the grand total. Audit user and date fields are stamped from the current security user in
' AfterConstruction and OnSaving. New records get a serial number one above the current maximum,
' and two appearance rules tie the Delete action and the notice amount to Status and Notified.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System
Imports System.Linq
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Data.Filtering
''' <summary>
''' The first rule matches Status = 1, which is StatusList.Fixed because enum members count from 0,
''' and keeps Delete shown for fixed records; the second hides AmountForNotice once Notified is
''' true, the same case in which OnChangeEmployee sets that amount to 0.
''' </summary>
<Appearance("DeleteEndOfService", AppearanceItemType:="Action", TargetItems:="Delete", Criteria:="Status = 1", Context:="Any", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show, Priority:=0)> _
<Appearance("HideNotifiedAmount", AppearanceItemType:="ViewItem", TargetItems:="AmountForNotice", Criteria:="Notified = 1", Context:="Any", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide, Priority:=1)> _
<DefaultClassOptions()> _
Public Class EndOfServiceGratuity
    Inherits BaseObject
#Region " Persistent Properities "
    Private _serialNo As Long
    ''' <summary>
    ''' Numbered once in AfterConstruction from the stored maximum; the setter itself does no
    ''' numbering.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _cRDate As DateTime
    Public Property CRDate() As DateTime
        Get
            Return _cRDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("CRDate", _cRDate, value)
        End Set
    End Property
    ''' <summary>
    ''' CRUser and CRDate are written only in AfterConstruction, which runs for new objects, so
    ''' loaded records keep their stored creator and date.
    ''' </summary>
    Private _cRUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property CRUser() As SecuritySystemUser
        Get
            Return _cRUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
        End Set
    End Property
    Private _lUDate As DateTime
    Public Property LUDate() As DateTime
        Get
            Return _lUDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("LUDate", _lUDate, value)
        End Set
    End Property
    Private _lUUser As DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser
    Public Property LUUser() As SecuritySystemUser
        Get
            Return _lUUser
        End Get
        Set(ByVal value As SecuritySystemUser)
            ' During loading the stored user is kept as is, so reading a record from the database
            ' does not re-stamp it with whoever opened it.
            If IsLoading Then
                _lUUser = value
                Return
            End If
            ' Outside loading, the setter ignores the value passed and stores the current
            ' security user instead. If that lookup throws, the previous user stays.
            Try
                SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId))
            Catch ex As Exception
            End Try

        End Set
    End Property
    ''' <summary>
    ''' Changing the employee reruns the whole calculation; clearing it resets the derived amounts
    ''' to zero.
    ''' </summary>
    Private _hrEmployee As HrEmployee
    <RuleRequiredField("EmployeeForEndServiceRequired", DefaultContexts.Save, "Employee is Required")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue(Of HrEmployee)("HrEmployee", _hrEmployee, value)
        End Set
    End Property
    Private _endOfServiceDate As Date
    <RuleRequiredField("EndOfServiceDateRequired", DefaultContexts.Save, "End of Service Date is Required")> _
    Public Property EndOfServiceDate() As Date
        Get
            Return _endOfServiceDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndOfServiceDate", _endOfServiceDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Service length in years (days / 365.25, two decimals); for resignations it picks the
    ''' gratuity rate bracket.
    ''' </summary>
    Private _yearsOfExperience As Double
    Public Property YearsOfExperience() As Double
        Get
            Return _yearsOfExperience
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("YearsOfExperience", _yearsOfExperience, value)
        End Set
    End Property
    ''' <summary>
    ''' Unpaid-leave days weighted by each vacation type's salary discount rate, later turned into
    ''' years and taken off the service length.
    ''' </summary>
    Private _vacationsWithoutSalary As Double
    Public Property VacationsWithoutSal() As Double
        Get
            Return _vacationsWithoutSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("VacationsWithoutSal", _vacationsWithoutSalary, value)
        End Set
    End Property
    ''' <summary>
    ''' Remaining leave days, each paid at LastSalary / 30 in the total.
    ''' </summary>
    Private _vacationBalance As Double
    Public Property VacationBalance() As Double
        Get
            Return _vacationBalance
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("VacationBalance", _vacationBalance, value)
        End Set
    End Property
    Private _hireDate As Date
    Public Property HireDate() As Date
        Get
            Return _hireDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("HireDate", _hireDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Total salary from the employee's most recent salary sheet, used both as the monthly base for
    ''' gratuity and as the notice amount.
    ''' </summary>
    Private _lastSalary As Double
    Public Property LastSalary() As Double
        Get
            Return _lastSalary
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("LastSalary", _lastSalary, value)
        End Set
    End Property
    Private _totalAmount As Double
    Public Property TotalAmount() As Double
        Get
            Return _totalAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("TotalAmount", _totalAmount, value)
        End Set
    End Property
    Private _endOfServiceGratuityAmount As Double
    Public Property EndOfServiceGratuityAmount() As Double
        Get
            Return _endOfServiceGratuityAmount
        End Get
        Set(ByVal value As Double)
            SetPropertyValue(Of Double)("EndOfServiceGratuityAmount", _endOfServiceGratuityAmount, value)
        End Set
    End Property
    Private _status As StatusList
    Public Property Status() As StatusList
        Get
            Return _status
        End Get
        Set(ByVal value As StatusList)
            SetPropertyValue(Of StatusList)("Status", _status, value)
        End Set
    End Property
    ''' <summary>
    ''' Initial = 0 and Fixed = 1; the Delete appearance rule's criterion Status = 1 refers to
    ''' Fixed.
    ''' </summary>
    Enum StatusList
        Initial
        Fixed
    End Enum
    Private _type As TypeList
    Public Property Type() As TypeList
        Get
            Return _type
        End Get
        Set(ByVal value As TypeList)
            SetPropertyValue(Of TypeList)("Type", _type, value)
        End Set
    End Property
    ''' <summary>
    ''' Resignation applies a rate that depends on years of service; Dismissal always uses the full
    ''' rate.
    ''' </summary>
    Enum TypeList
        Resignation
        Dismissal
    End Enum

    ''' <summary>
    ''' Outstanding balance of active loans; it is subtracted from the settlement.
    ''' </summary>
    Private _loanAmount As Decimal
    Public Property LoanAmount() As Decimal
        Get
            Return _loanAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("LoanAmount", _loanAmount, value)
        End Set
    End Property
    Private _savingFundAmount As Decimal
    Public Property SavingFundAmount() As Decimal
        Get
            Return _savingFundAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("SavingFundAmount", _savingFundAmount, value)
        End Set
    End Property
    ''' <summary>
    ''' One month's salary unless Notified is set; it is added to TotalAmount after the gratuity
    ''' step.
    ''' </summary>
    Private _amountForNotice As Decimal
    Public Property AmountForNotice() As Decimal
        Get
            Return _amountForNotice
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("AmountForNotice", _amountForNotice, value)
        End Set
    End Property
    Private _notified As Boolean
    Public Property Notified() As Boolean
        Get
            Return _notified
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue(Of Boolean)("Notified", _notified, value)
        End Set
    End Property
    Private _retirementFundAmount As Decimal
    Public Property RetirementFundAmount() As Decimal
        Get
            Return _retirementFundAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("RetirementFundAmount", _retirementFundAmount, value)
        End Set
    End Property
    Private _fundsAmount As Decimal
    Public Property FundsAmount() As Decimal
        Get
            Return _fundsAmount
        End Get
        Set(ByVal value As Decimal)
            SetPropertyValue("FundsAmount", _fundsAmount, value)
        End Set
    End Property
#End Region
#Region " Overriden "
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Fields are assigned directly rather than through the setters, so stamping the last-update
    ''' user and date raises no property-change notification and does not go through the LUUser
    ''' setter's lookup.
    ''' </summary>
    Protected Overrides Sub OnSaving()
        MyBase.OnSaving()
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        _cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _cRDate = Date.Now
        _lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(DevExpress.ExpressApp.SecuritySystem.CurrentUserId)
        _lUDate = Date.Now
        ' Going through the setter fires OnChanged, so OnChangeEmployee runs here while HrEmployee
        ' is still empty and zeroes the derived amounts.
        EndOfServiceDate = Date.Now
        Status = StatusList.Initial
        ' MAX over all stored EndOfServiceGratuity rows plus one; e.g. a current maximum of 41
        ' gives the new record 42.
        SerialNo = 1 + Session.Evaluate(GetType(EndOfServiceGratuity), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())
    End Sub
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Notified is not among the watched names, so toggling it alone leaves AmountForNotice and
        ' TotalAmount unchanged until one of these three properties changes.
        Select Case propertyName
            Case "HrEmployee"
                OnChangeEmployee()
            Case "EndOfServiceDate"
                OnChangeEmployee()
            Case "Type"
                OnChangeEmployee()
        End Select
    End Sub
#End Region
#Region "Methods"
    ''' <summary>
    ''' Each input is stored on its own property before the formulas run, because the formulas read
    ''' those properties rather than locals.
    ''' </summary>
    Public Sub OnChangeEmployee()
        ' Only these fields are reset; VacationsWithoutSal, VacationBalance and
        ' EndOfServiceGratuityAmount keep their last values.
        If IsNothing(HrEmployee) Then
            HireDate = Nothing
            YearsOfExperience = 0
            LastSalary = 0
            TotalAmount = 0
            LoanAmount = 0
            AmountForNotice = 0
            RetirementFundAmount = 0
            SavingFundAmount = 0
            FundsAmount = 0
            Exit Sub
        End If

        ' HireDate is copied first because the years-of-service line below reads it.
        HireDate = HrEmployee.HireDate

        ' Finds the salary headers that contain this employee, takes the one with the latest
        ' SalaryMonth, and reads the employee's TotalSalary row from it; the employee Oid is
        ' embedded as a quoted string through a cast to SecuritySystemUserBase.
        LastSalary = CDbl(Session.ExecuteScalar("select TotalSalary from employeeSalaryD where HrEmployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "' And EmployeeSalaryH = (Select Oid from EmployeeSalaryH Where salaryMonth = (Select MAX(SalaryMonth)from EmployeeSalaryH where Oid in (select EmployeeSalaryH from employeeSalaryD where HrEmployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "')))"))
        ' Example: 1826 days between hire and end dates gives 1826 / 365.25 = 4.9993, rounded to
        ' 5.00.
        YearsOfExperience = Math.Round(DateDiff(DateInterval.Day, HireDate, EndOfServiceDate) / CDbl(365.25), 2)
        ' Sums approved (HrOpinion = 1) vacations as inclusive day counts times the type's
        ' discount percent; e.g. a 10-day vacation at 50% adds 5, and no rows yield 0 through
        ' ISNULL.
        VacationsWithoutSal = CDbl(Session.ExecuteScalar("SELECT isnull( sum(isnull((DateDiff(day, Vacation.StartDate, Vacation.EndDate) + 1),0) * isnull((ISNULL(VacationType.DiscountRateOfSalary,0) / 100),0)) ,0) " + _
                                                         "FROM Vacation INNER JOIN VacationType ON Vacation.VacationType = VacationType.Oid WHERE Vacation.HrOpinion = 1 AND Vacation.HrEmployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "'"))

        ' Entitled days from EmployeeVacationBalance minus approved days of leave types that
        ' reduce annual leave and have no salary month set.
        VacationBalance = CDbl(Session.ExecuteScalar("select SUM(DaysNo) from EmployeeVacationBalance where hremployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "'") - Session.ExecuteScalar("(select ISNULL( sum(ISNULL(DaysNumber,0)) ,0) from Vacation where isnull(SalaryMonth,0) = 0 and VacationType in (select oid from VacationType where isnull(DiscountRateOfAnnualLeave,0)>0) " + _
                                                                                                                                                    " and HrOpinion = 1 and hremployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "')"))

        ' Remaining principal (LoanAmount - TotalLoansPayments) over approved, unpaid, not
        ' permanently stopped loans.
        LoanAmount = CDec(Session.ExecuteScalar("SELECT Sum(LoanAmount - TotalLoansPayments)  FROM EmployeeLoanH  WHERE Paid = 0  and Approved = 1  and hremployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "'  and PermanentStopped = 0 "))

        ' A notified employee gets no notice pay; otherwise notice pay equals one last salary.
        If Notified Then
            AmountForNotice = 0
        Else
            AmountForNotice = CDec(LastSalary)
        End If

        ' Adds the company and employee shares of all the employee's retirement fund rows, each
        ' null treated as 0.
        RetirementFundAmount = CDec(Session.ExecuteScalar("select isnull(isnull(Sum(isnull(RetirementCompanyShareValue,0)),0) + isnull(Sum(isnull(RetirementEmployeeShareValue,0)),0),0)  From RetirementFund " + _
                                                         " WHERE HrEmployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "' "))

        SavingFundAmount = CDec(Session.ExecuteScalar("select isnull(Sum(isnull(Amount,0)),0)  From SavingFund " + _
                                                         " WHERE HrEmployee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "' "))
        ' Only detail rows whose fund header is listed with FundStatus = 1 are summed.
        FundsAmount = CDec(Session.ExecuteScalar(" select Sum(Total) from EmployeeFundD where EmployeeFundH in (select EmployeeFundH from EmployeeFunds where FundStatus = 1) and employee = '" + CType(HrEmployee, DevExpress.ExpressApp.Security.Strategy.SecuritySystemUserBase).Oid.ToString + "'"))

        ' The resignation brackets are under 1 year, 1 to 5, over 5 to 10, and over 10; a negative
        ' service length from an end date before hiring falls in the first.
        If Type = TypeList.Resignation Then
            If YearsOfExperience < 1 Then
                EndOfServiceGratuityAmount = 0
                ' Under one year there is no gratuity, so the total is vacation pay minus loans.
                TotalAmount = Math.Round(EndOfServiceGratuityAmount - LoanAmount + (VacationBalance * LastSalary / 30), 2)
            ElseIf YearsOfExperience >= 1 And YearsOfExperience <= 5 Then
                ' Example: 5 years, no unpaid leave, salary 3000 gives 5 × 3000 / 3 = 5000; with
                ' 10 leave days (1000) and a 500 loan the subtotal is 5500.
                EndOfServiceGratuityAmount = Math.Round(((YearsOfExperience - (VacationsWithoutSal / CDbl(365.25))) * LastSalary) * 1 / 3, 2)
                TotalAmount = Math.Round(EndOfServiceGratuityAmount - LoanAmount + (VacationBalance * LastSalary / 30), 2)
            ElseIf YearsOfExperience > 5 And YearsOfExperience <= 10 Then
                EndOfServiceGratuityAmount = Math.Round(((YearsOfExperience - (VacationsWithoutSal / CDbl(365.25))) * LastSalary) * 2 / 3, 2)
                TotalAmount = Math.Round(EndOfServiceGratuityAmount - LoanAmount + (VacationBalance * LastSalary / 30), 2)
            ElseIf YearsOfExperience > 10 Then
                EndOfServiceGratuityAmount = Math.Round(((YearsOfExperience - (VacationsWithoutSal / CDbl(365.25))) * LastSalary), 2)
                TotalAmount = Math.Round(EndOfServiceGratuityAmount - LoanAmount + (VacationBalance * LastSalary / 30), 2)
            End If
        ElseIf Type = TypeList.Dismissal Then
            ' Dismissal pays one full salary per year of service, reduced by unpaid leave,
            ' regardless of the bracket.
            EndOfServiceGratuityAmount = Math.Round(((YearsOfExperience - (VacationsWithoutSal / CDbl(365.25))) * LastSalary), 2)
            TotalAmount = Math.Round(EndOfServiceGratuityAmount - LoanAmount + (VacationBalance * LastSalary / 30), 2)
        End If

        ' Notice pay and the three fund balances are added after rounding, so each type branch
        ' above only computes the gratuity-plus-leave-minus-loan part.
        TotalAmount = TotalAmount + AmountForNotice + RetirementFundAmount + SavingFundAmount + FundsAmount
    End Sub
#End Region
End Class
