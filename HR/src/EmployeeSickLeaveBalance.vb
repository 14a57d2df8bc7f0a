' Persistent XPO record of one entry in an employee's leave balance, with its day count, dates,
' month and notes. VacationTypeList classes each entry as a start or added balance, sick leave, or
' time off in place of overtime or lost time. Class-level appearance rules shape the editor: the
' dates and vacation-type lookup show only for SickLeave entries, Month, SerialNo and
' SubmissionDate are always read-only, and every item is read-only unless the entry is
' StartBalance. New entries get the next serial number and the current time as submission date,
' and saving requires an employee.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.ConditionalAppearance

''' <summary>
''' VacationType &lt;&gt; 2 compares the enum's numeric value, and SickLeave is the third member
''' with no explicit value, so it is 2. Reordering the enum would change which type keeps these
''' fields visible.
''' </summary>
<Appearance("HideVacationSickLeaveType", AppearanceItemType:="ViewItem", TargetItems:="EmployeeVacationType,EndDate,StartDate", Criteria:="VacationType <> 2", Context:="Any", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Hide)> _
<Appearance("DesiapledVacationSickLeaveBalanceFields", Enabled:=False, AppearanceItemType:="ViewItem", TargetItems:="Month,SerialNo,SubmissionDate", Context:="Any", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show)> _
<Appearance("DesiapledVacationSickLeaveBalanceFieldsIfAuto", Enabled:=False, AppearanceItemType:="ViewItem", TargetItems:="*", Criteria:="VacationType <> 0", Context:="Any", Visibility:=DevExpress.ExpressApp.Editors.ViewItemVisibility.Show)> _
<DefaultClassOptions(), ImageName("BO_Contract")> _
Public Class EmployeeSickLeaveBalance
    Inherits BaseObject


    Dim _hrEmployee As HrEmployee
    Dim _employeeVacationType As VacationType
    Dim _notes As String
    Dim _month As Long
    Dim _submissionDate As Date
    Dim _daysNo As Double
    Dim _endDate As Date
    Dim _startDate As Date
    ''' <summary>
    ''' With no explicit values, the members are 0 through 4 in declared order, and the appearance
    ''' criteria above depend on those numbers.
    ''' </summary>
    Enum VacationTypeList
        StartBalance
        AddedBalance
        SickLeave
        InsteadOfOvertime
        InsteadOfLossTime

    End Enum

    Dim _vacationType As VacationTypeList
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Dim _serialNo As Long
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()

        ' One above the highest stored SerialNo, e.g. 12 gives 13. It is assigned through the
        ' property, so the change is tracked like any edit.
        SerialNo = (1 + Session.Evaluate(GetType(EmployeeSickLeaveBalance), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))

        SubmissionDate = Date.Now
    End Sub
    Public Property SerialNo() As Long
        Get
            Return Format(_serialNo, "0000")
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Public Property VacationType() As VacationTypeList
        Get
            Return _vacationType
        End Get
        Set(ByVal value As VacationTypeList)
            SetPropertyValue("VacationType", _vacationType, value)
        End Set
    End Property
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    Public Property DaysNo() As Double
        Get
            Return _daysNo
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("DaysNo", _daysNo, value)
        End Set
    End Property
    Public Property SubmissionDate() As Date
        Get
            Return _submissionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("SubmissionDate", _submissionDate, value)
        End Set
    End Property
    Public Property Month() As Long
        Get
            Return _month
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("Month", _month, value)
        End Set
    End Property
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property
    Public Property EmployeeVacationType() As VacationType
        Get
            Return _employeeVacationType
        End Get
        Set(ByVal value As VacationType)
            SetPropertyValue("EmployeeVacationType", _employeeVacationType, value)
        End Set
    End Property
    ''' <summary>
    ''' Save validation rejects a record without an employee. The association links this reference
    ''' to the end on HrEmployee that carries the same name.
    ''' </summary>
    <RuleRequiredField("EmployeeForVacationSickLeaveRequired", DefaultContexts.Save, "Employee is Required")> _
    <Association("EmployeeSickLeaveBalances-HrEmployee")> _
    Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(ByVal value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property
End Class
