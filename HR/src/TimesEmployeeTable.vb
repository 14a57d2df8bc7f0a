' Stores one attendance row per employee and day: clock-in, clock-out and break times as TimeSpan
' values, full DateOfIn and DateOfOut stamps, worked, overtime, loss and leave totals, and status
' enums that classify the day. OnChanged keeps the stamps in step with the times: a new ActionIn
' replaces the time part of DateOfIn, and a new ActionOut or DateOfOut rebuilds DateOfOut from its
' own date and ActionOut. Setting WorkHoursForEdit fills in the in and out times from a configured
' start time when no in-text is recorded. Minute totals are exposed as hours through persistent
' aliases, and two appearance rules tint rows that lack times or carry negative totals.
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Persistent.Base
''' <summary>
''' And binds tighter than Or, so the row is tinted when DayStatus is WorkingDay and either the
''' in-text or the out-text is null or empty; the enum value is matched by its member name.
''' </summary>
<AppearanceAttribute("CalaryingError", AppearanceItemType:="ViewItem", TargetItems:="*", BackColor:="255, 192, 192", Criteria:="[DayStatus] = 'WorkingDay' And IsNullOrEmpty([ActionInText]) Or [DayStatus] = 'WorkingDay' And IsNullOrEmpty([ActionOutText])", Context:="Any", Priority:=0)> _
<AppearanceAttribute("CalaryingForErrorCal", AppearanceItemType:="ViewItem", TargetItems:="*", BackColor:="255, 192, 192", Criteria:="[Overtime] < 0.0 And [LossHours] < 0.0 And [TotalWorkingHours] < 0.0", Context:="Any", Priority:=0)> _
<ImageName("BO_Appearance"), DevExpress.Persistent.Base.DefaultClassOptions()> _
Public Class TimesEmployeeTable
    Inherits DevExpress.Persistent.BaseImpl.BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub
    ''' <summary>
    ''' Numbers each new row one past the largest SerialNo found by an unfiltered MAX over
    ''' TimesEmployeeTable; for example, a highest stored value of 41 gives 42. Loaded rows keep
    ''' their stored number, because AfterConstruction runs only for newly created objects.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' Place here your initialization code.
        ' this code for many default objects
        SerialNo = 1 + Session.Evaluate(GetType(TimesEmployeeTable), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Protected Overrides Sub OnChanged( _
         ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Skips all recalculation while XPO fills the object from storage, so loading a row
        ' neither rewrites its stamps nor marks it Modified.
        If IsLoading Then Return
        Select Case propertyName
            Case "ActionIn"
                ' Keeps the day of DateOfIn and replaces its time with ActionIn.
                ' For example, day D with ActionIn 08:30:00 gives D 08:30:00.
                Me.DateOfIn = Me.DateOfIn.Date + Me.ActionIn
                ' Flags the row as edited; ActionOut, DateOfOut, BreakIn and BreakOut changes set
                ' the same flag, while the *Text properties that assign their fields directly
                ' never reach this method.
                Modified = True

            Case "ActionOut"
                ' DateOfOut is a DateTime value, so IsNothing is False here and the test reduces
                ' to a year before 2014, which covers an unset DateOfOut (DateTime.MinValue, year
                ' 1); in that case the out stamp is first moved onto the day of DateOfIn.
                If (IsNothing(Me.DateOfOut)) Or (Me.DateOfOut.Year < 2014) Then
                    ' Builds year/month/day text plus ActionOut in its hh:mm:ss form and parses it
                    ' with the invariant culture, so the result doesn't depend on the machine's
                    ' date settings; for example, day D with ActionOut 16:45:00 gives D 16:45:00.
                    Me.DateOfOut = DateTime.Parse(Me.DateOfIn.Year.ToString + "/" + Me.DateOfIn.Month.ToString + "/" + Me.DateOfIn.Day.ToString + " " + Me.ActionOut.ToString, Globalization.CultureInfo.InvariantCulture)
                End If
                ' Keeps the day of DateOfOut and replaces its time with ActionOut, so an out stamp
                ' on a later day than DateOfIn stays on that day. The assignment raises OnChanged
                ' for DateOfOut, which computes the same value again, and the repetition ends once
                ' the value no longer changes.
                Me.DateOfOut = DateTime.Parse(Me.DateOfOut.Year.ToString + "/" + Me.DateOfOut.Month.ToString + "/" + Me.DateOfOut.Day.ToString + " " + Me.ActionOut.ToString, Globalization.CultureInfo.InvariantCulture)
                Modified = True
            Case "DateOfOut"
                If IsNothing(Me.DateOfOut) Then
                    Me.DateOfOut = DateTime.Parse(Me.DateOfIn.Year.ToString + "/" + Me.DateOfIn.Month.ToString + "/" + Me.DateOfIn.Day.ToString + " " + Me.ActionOut.ToString, Globalization.CultureInfo.InvariantCulture)
                End If
                ' Re-applies ActionOut as the time of the newly set DateOfOut, so a date picked
                ' for DateOfOut keeps the recorded out time; for example, choosing day E with
                ' ActionOut 16:45:00 gives E 16:45:00.
                Me.DateOfOut = DateTime.Parse(Me.DateOfOut.Year.ToString + "/" + Me.DateOfOut.Month.ToString + "/" + Me.DateOfOut.Day.ToString + " " + Me.ActionOut.ToString, Globalization.CultureInfo.InvariantCulture)
                Modified = True
            ' Break times only flag the row; they don't alter DateOfIn or DateOfOut.
            Case "BreakIn"
                Modified = True
            Case "BreakOut"
                Modified = True
            ' Delegates to onWorkHoursForEdit, which may assign ActionIn and ActionOut and so
            ' re-enter this method through those two cases.
            Case "WorkHoursForEdit"
                onWorkHoursForEdit()
        End Select
    End Sub

    ''' <summary>
    ''' When DateOfOut was never set (DateTime.MinValue), copies DateOfIn into it. That assignment
    ''' passes through OnChanged's DateOfOut case, which then replaces the copied time with
    ''' ActionOut, leaving the day of DateOfIn with the out time.
    ''' </summary>
    Public Sub chechDateOut()
        If Me.DateOfOut = DateTime.MinValue Then
            Me.DateOfOut = DateOfIn
        End If
    End Sub

    Public Sub onWorkHoursForEdit()
        ' Requires an EditEmployeeTimesWork object with SerialNo 1; if FindObject finds none it
        ' returns Nothing and reading DefualtStartTime throws a NullReferenceException.
        Dim startTimePeriode As TimeSpan = Session.FindObject(Of EditEmployeeTimesWork)(New BinaryOperator("SerialNo", 1)).DefualtStartTime
        ' In VB a Nothing string equals "", so a record with no in-text also passes. ActionOut is
        ' the start plus the edited hours; for example, 08:00 + 07:30 gives 15:30. Each assignment
        ' runs OnChanged; the times are saved with the view's save, as the other times are.
        If Me.ActionInText = "" Then
            ' ActionIn is set first so OnChanged puts the start time on DateOfIn before ActionOut
            ' is handled, since the ActionOut case falls back to the day of DateOfIn when
            ' DateOfOut is unset.
            Me.ActionIn = startTimePeriode
            Me.ActionOut = startTimePeriode + Me.WorkHoursForEdit
        End If


        ' Writes TotalWorkingHours back to itself for this row's Oid, so the statement itself
        ' leaves the stored value unchanged; it runs straight against the database, outside the
        ' session's object change tracking, and doesn't update this object's in-memory fields.
        Session.ExecuteNonQuery("update TimesEmployeeTable set TotalWorkingHours = TotalWorkingHours where oid = '" & Oid.ToString & "'")
    End Sub

    Private _hrEmployee As HrEmployee
    ''' <summary>
    ''' The association string pairs this reference with the collection end of the same one-to-many
    ''' link; both ends must use exactly this name.
    ''' </summary>
    <Association("TimesEmployeeTables-HrEmployee")> Public Property HrEmployee() As HrEmployee
        Get
            Return _hrEmployee
        End Get
        Set(value As HrEmployee)
            SetPropertyValue("HrEmployee", _hrEmployee, value)
        End Set
    End Property

    ''' <summary>
    ''' Filled in by AfterConstruction for new rows; an explicit assignment afterwards replaces that
    ''' number.
    ''' </summary>
    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Holds the day and the clock-in time together; ActionIn changes replace only its time part.
    ''' </summary>
    Private _dateOfIn As DateTime
    Public Property DateOfIn() As DateTime
        Get
            Return _dateOfIn
        End Get
        Set(value As DateTime)
            SetPropertyValue("DateOfIn", _dateOfIn, value)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt by OnChanged, outside loading, whenever ActionOut or DateOfOut changes, so its time
    ''' part follows ActionOut.
    ''' </summary>
    Private _dateOfOut As DateTime
    Public Property DateOfOut() As DateTime
        Get
            Return _dateOfOut
        End Get
        Set(value As DateTime)
            SetPropertyValue("DateOfOut", _dateOfOut, value)
        End Set
    End Property

    Private _dayName As String
    Public Property DayName() As String
        Get
            Return _dayName
        End Get
        Set(value As String)
            SetPropertyValue("DayName", _dayName, value)
        End Set
    End Property

    ''' <summary>
    ''' Time of day for clock-in; through OnChanged it becomes the time part of DateOfIn.
    ''' </summary>
    Private _actionIn As TimeSpan
    Public Property ActionIn() As TimeSpan
        Get
            Return _actionIn
        End Get
        Set(value As TimeSpan)
            SetPropertyValue("ActionIn", _actionIn, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the TimeSpan fields, the setter assigns the field directly, so no OnChanged runs and
    ''' the assignment alone raises no property change; the appearance rule and onWorkHoursForEdit
    ''' test this text for emptiness.
    ''' </summary>
    Private _actionInText As String
    Public Property ActionInText() As String
        Get
            Return _actionInText
        End Get
        Set(ByVal value As String)
            _actionInText = value
        End Set
    End Property
    Private _breakOut As TimeSpan
    Public Property BreakOut() As TimeSpan
        Get
            Return _breakOut
        End Get
        Set(value As TimeSpan)
            SetPropertyValue("BreakOut", _breakOut, value)
        End Set
    End Property
    Private _breakOutText As String
    Public Property BreakOutText() As String
        Get
            Return _breakOutText
        End Get
        Set(ByVal value As String)
            _breakOutText = value
        End Set
    End Property
    Private _breakIn As TimeSpan
    Public Property BreakIn() As TimeSpan
        Get
            Return _breakIn
        End Get
        Set(value As TimeSpan)
            SetPropertyValue("BreakIn", _breakIn, value)
        End Set
    End Property
    Private _breakInText As String
    Public Property BreakInText() As String
        Get
            Return _breakInText
        End Get
        Set(ByVal value As String)
            _breakInText = value
        End Set
    End Property
    Private _actionOut As TimeSpan
    Public Property ActionOut() As TimeSpan
        Get
            Return _actionOut
        End Get
        Set(value As TimeSpan)
            SetPropertyValue("ActionOut", _actionOut, value)
        End Set
    End Property
    ''' <summary>
    ''' Read by the CalaryingError appearance rule; like ActionInText it is set without change
    ''' notification.
    ''' </summary>
    Private _actionOutText As String
    Public Property ActionOutText() As String
        Get
            Return _actionOutText
        End Get
        Set(ByVal value As String)
            _actionOutText = value
        End Set
    End Property
    ''' <summary>
    ''' Compared with zero, together with Overtime and LossHours, by the CalaryingForErrorCal
    ''' appearance rule.
    ''' </summary>
    Private _totalWorkingHours As Double
    Public Property TotalWorkingHours() As Double
        Get
            Return _totalWorkingHours
        End Get
        Set(value As Double)
            SetPropertyValue("TotalWorkingHours", _totalWorkingHours, value)
        End Set
    End Property
    Private _totalWorkingHoursText As String
    Public Property TotalWorkingHoursText() As String
        Get
            Return _totalWorkingHoursText
        End Get
        Set(ByVal value As String)
            _totalWorkingHoursText = value
        End Set
    End Property
    Private _overtime As Double
    Public Property Overtime() As Double
        Get
            Return _overtime
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("Overtime", _overtime, value)
        End Set
    End Property
    Private _overtimeText As String
    Public Property OvertimeText() As String
        Get
            Return _overtimeText
        End Get
        Set(ByVal value As String)
            _overtimeText = value
        End Set
    End Property
    Private _lossHours As Double
    Public Property LossHours() As Double
        Get
            Return _lossHours
        End Get
        Set(ByVal value As Double)
            SetPropertyValue("LossHours", _lossHours, value)
        End Set
    End Property
    Private _lossHoursText As String
    Public Property LossHoursText() As String
        Get
            Return _lossHoursText
        End Get
        Set(ByVal value As String)
            _lossHoursText = value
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

    Private _employeeCardNo As Long
    Public Property EmployeeCardNo() As Long
        Get
            Return _employeeCardNo
        End Get
        Set(value As Long)
            SetPropertyValue("EmployeeCardNo", _employeeCardNo, value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as the member's integer value, so reordering or inserting members changes the meaning
    ''' of saved rows; the appearance rule refers to WorkingDay by name.
    ''' </summary>
    Public Enum DayStatusList
        Holiday
        WorkingDay
        Vacation
        Deducted
        Leave
        InTask
        Exemption
    End Enum
    Private _dayStatus As DayStatusList
    Public Property DayStatus() As DayStatusList
        Get
            Return _dayStatus
        End Get
        Set(value As DayStatusList)
            SetPropertyValue("DayStatus", _dayStatus, value)
        End Set
    End Property
    ''' <summary>
    ''' Auto-properties hidden from every view; they assign without SetPropertyValue, so setting
    ''' them doesn't run OnChanged.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property NumberDayWorking As Short
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property NumberHoliday As Short
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property NumberVaction As Short

    <VisibleInDetailView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInListView(False)>
    Public Property NumberAvailableDays As Short
    Private _totalWorkingMinutes As Long
    Public Property TotalWorkingMinutes() As Long
        Get
            Return _totalWorkingMinutes
        End Get
        Set(value As Long)
            SetPropertyValue("TotalWorkingMinutes", _totalWorkingMinutes, value)
        End Set
    End Property
    ''' <summary>
    ''' Evaluates TotalWorkingMinutes/60.0 through XPO, so the same expression can also be used in
    ''' criteria and sorting; for example, 450 minutes gives 7.5 hours.
    ''' </summary>
    <PersistentAlias("TotalWorkingMinutes/60.0")> _
    Public ReadOnly Property WorksHoursNew As Decimal
        Get
            Return Convert.ToDecimal(EvaluateAlias("WorksHoursNew"))
        End Get
    End Property

    Private _modified As Boolean
    ''' <summary>
    ''' Set to True by OnChanged for time edits; nothing in this class sets it back to False.
    ''' </summary>
    Public Property Modified() As Boolean
        Get
            Return _modified
        End Get
        Set(value As Boolean)
            SetPropertyValue("Modified", _modified, value)
        End Set
    End Property

    Private _approved As Boolean
    Public Property Approved() As Boolean
        Get
            Return _approved
        End Get
        Set(value As Boolean)
            SetPropertyValue("Approved", _approved, value)
        End Set
    End Property

    Private _totalOvertimeMinutes As Long
    Public Property TotalOvertimeMinutes() As Long
        Get
            Return _totalOvertimeMinutes
        End Get
        Set(value As Long)
            SetPropertyValue("TotalOvertimeMinutes", _totalOvertimeMinutes, value)
        End Set
    End Property
    ''' <summary>
    ''' Overtime minutes as hours; for example, 90 minutes gives 1.5.
    ''' </summary>
    <PersistentAlias("TotalOvertimeMinutes/60.0")> _
    Public ReadOnly Property OvertimeHoursNew As Decimal
        Get
            Return Convert.ToDecimal(EvaluateAlias("OvertimeHoursNew"))
        End Get
    End Property

    Private _totalLossTimeMinutes As Long
    Public Property TotalLossTimeMinutes() As Long
        Get
            Return _totalLossTimeMinutes
        End Get
        Set(value As Long)
            SetPropertyValue("TotalLossTimeMinutes", _totalLossTimeMinutes, value)
        End Set
    End Property
    ''' <summary>
    ''' Loss minutes as hours; for example, 45 minutes gives 0.75.
    ''' </summary>
    <PersistentAlias("TotalLossTimeMinutes/60.0")> _
    Public ReadOnly Property LosstimeHoursNew As Decimal
        Get
            Return Convert.ToDecimal(EvaluateAlias("LosstimeHoursNew"))
        End Get
    End Property
    Private _workingTable As WorkingTable
    Public Property WorkingTable() As WorkingTable
        Get
            Return _workingTable
        End Get
        Set(value As WorkingTable)
            SetPropertyValue("WorkingTable", _workingTable, value)
        End Set
    End Property
    Private _processed As Boolean
    Public Property Processed() As Boolean
        Get
            Return _processed
        End Get
        Set(value As Boolean)
            SetPropertyValue("Processed", _processed, value)
        End Set
    End Property

    ''' <summary>
    ''' [Nothing] is bracketed because Nothing is a Visual Basic keyword; as the first member it is
    ''' the value 0 that a new row starts with.
    ''' </summary>
    Public Enum VacationStatusList
        [Nothing]
        Vacation
        DeductionFromSalary
        InTask
        Exemption
    End Enum

    Private _vacationStatus As VacationStatusList
    Public Property VacationStatus() As VacationStatusList
        Get
            Return _vacationStatus
        End Get
        Set(value As VacationStatusList)
            SetPropertyValue("VacationStatus", _vacationStatus, value)
        End Set
    End Property

    Public Enum OverTimeStatusList
        [Nothing]
        AddToVacation
        BonusOnSalary
        Exemption
    End Enum
    Private _overTimeStatus As OverTimeStatusList
    Public Property OverTimeStatus() As OverTimeStatusList
        Get
            Return _overTimeStatus
        End Get
        Set(value As OverTimeStatusList)
            SetPropertyValue("OverTimeStatus", _overTimeStatus, value)
        End Set
    End Property

    ''' <summary>
    ''' As in the other status lists, the bracketed [Nothing] is member 0 and so the default for a
    ''' new row.
    ''' </summary>
    Public Enum LossTimeStatusList
        [Nothing]
        Vacation
        DeductionFromSalary
        Exemption
        Leave
    End Enum
    Private _lossTimeStatus As LossTimeStatusList
    Public Property LossTimeStatus() As LossTimeStatusList
        Get
            Return _lossTimeStatus
        End Get
        Set(value As LossTimeStatusList)
            SetPropertyValue(Of LossTimeStatusList)("LossTimeStatus", _lossTimeStatus, value)
        End Set
    End Property

    Private _processedMonth As UInt64
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property ProcessedMonth() As UInt64
        Get
            Return _processedMonth
        End Get
        Set(value As UInt64)
            SetPropertyValue("ProcessedMonth", _processedMonth, value)
        End Set
    End Property

    Private _unprocessedAction As String
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property UnprocessedAction() As String
        Get
            Return _unprocessedAction
        End Get
        Set(value As String)
            SetPropertyValue("UnprocessedAction", _unprocessedAction, value)
        End Set
    End Property

    Private _workingMinutesRequired As Long
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property WorkingMinutesRequired As Long
        Get
            Return _workingMinutesRequired
        End Get
        Set(value As Long)
            SetPropertyValue("WorkingMinutesRequired", _workingMinutesRequired, value)
        End Set
    End Property
    ''' <summary>
    ''' A change here runs onWorkHoursForEdit.
    ''' </summary>
    Private _workHoursForEdit As TimeSpan
    ''' <summary>
    ''' Hidden from every generated view, so it can't be edited there directly.
    ''' </summary>
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property WorkHoursForEdit As TimeSpan
        Get
            Return _workHoursForEdit
        End Get
        Set(value As TimeSpan)
            SetPropertyValue("WorkHoursForEdit", _workHoursForEdit, value)
        End Set
    End Property

    ''' <summary>
    ''' Declared as Integer, while the other minute totals are Long.
    ''' </summary>
    Private _totalLeaveMinutes As Integer
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property TotalLeaveMinutes As Integer
        Get
            Return _totalLeaveMinutes
        End Get
        Set(value As Integer)
            SetPropertyValue("TotalLeaveMinutes", _totalLeaveMinutes, value)
        End Set
    End Property
    ''' <summary>
    ''' Leave minutes as hours; for example, 30 minutes gives 0.5.
    ''' </summary>
    <PersistentAlias("TotalLeaveMinutes/60.0")> _
    Public ReadOnly Property LeaveHoursNew As Decimal
        Get
            Return Convert.ToDecimal(EvaluateAlias("LeaveHoursNew"))
        End Get
    End Property
    Private _leaveHours As Double
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property LeaveHours() As Double
        Get
            Return _leaveHours
        End Get
        Set(value As Double)
            SetPropertyValue("LeaveHours", _leaveHours, value)
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other *Text properties, this one goes through SetPropertyValue, so changing it
    ''' raises OnChanged and notifies the views.
    ''' </summary>
    Private _leaveHoursText As String
    <VisibleInDetailView(False), VisibleInLookupListView(False), VisibleInListView(False)> _
    Public Property LeaveHoursText() As String
        Get
            Return _leaveHoursText
        End Get
        Set(value As String)
            SetPropertyValue("LeaveHoursText", _leaveHoursText, value)
        End Set
    End Property
End Class
