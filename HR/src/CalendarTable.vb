' Defines one calendar day entry in a working table, with its date, day name, status, note and a
' shift start and end time. WorkingHours is derived from those times: it handles shifts that run
' past midnight, extends the span by whole days through DaysWork and, when AutoBreak is set,
' subtracts BreakMinutes. A conditional appearance rule hides the break fields while AutoBreak is
' off, and each new entry takes the next SerialNo.
Imports System

Imports DevExpress.Xpo
Imports DevExpress.Data
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.ExpressApp.ConditionalAppearance

<DefaultClassOptions(), ImageName("BO_Appointment")> _
<Appearance("HideBreakTime", AppearanceItemType:="ViewItem", Visibility:=ViewItemVisibility.Hide, Context:="Any", _
    TargetItems:="BreakMinutes,DeductBreakAfterNoOfHours", Criteria:="AutoBreak = 0", Priority:=1)> _
Public Class CalendarTable
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' The next number after the highest stored SerialNo across all CalendarTable rows, not
        ' counted per working table.
        SerialNo = 1 + Session.Evaluate(GetType(Global.HR.CalendarTable), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

    End Sub

    Private _serialNo As Long
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _dayName As String
    Public Property DayName() As String
        Get
            Return _dayName
        End Get
        Set(ByVal value As String)
            SetPropertyValue("DayName", _dayName, value)
        End Set
    End Property
    Private _dateOfDay As Date
    Public Property DateOfDay() As Date
        Get
            Return _dateOfDay
        End Get
        Set(ByVal Value As Date)
            SetPropertyValue("DateOfDay", _dateOfDay, Value)
        End Set
    End Property
    Public Enum DayStatusList
        Holiday
        WorkingDay
        Vacation
        Deducted
    End Enum
    Private _status As DayStatusList
    Public Property Status() As DayStatusList
        Get
            Return _status
        End Get
        Set(ByVal Value As DayStatusList)
            SetPropertyValue("Status", _status, Value)
        End Set

    End Property

    Private _note As String
    Public Property Note() As String
        Get
            Return _note
        End Get
        Set(ByVal Value As String)
            SetPropertyValue("Note", _note, Value)
        End Set
    End Property
    Private _startTime As TimeSpan
    Public Property StartTime() As TimeSpan
        Get
            Return _startTime
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("StartTime", _startTime, value)
        End Set
    End Property

    Private _endTime As TimeSpan
    Public Property EndTime() As TimeSpan
        Get
            Return _endTime
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("EndTime", _endTime, value)
        End Set
    End Property

    Private _workingHours As TimeSpan
    Public ReadOnly Property WorkingHours() As TimeSpan
        Get
            ' Computed from the other fields each time it is read.
            Dim totalHours As New TimeSpan
            ' Same-day shift: 08:00 to 16:00 gives 8 hours, and with DaysWork = 3 the branch adds
            ' 24 × 2 for 56 hours. A DaysWork of 0 or 1 adds nothing, and a negative value skips
            ' both additions.
            If EndTime >= StartTime Then
                totalHours = EndTime.Subtract(StartTime)
                If DaysWork > 0 Then
                    totalHours = totalHours.Add(TimeSpan.FromHours(24 * (DaysWork - 1)))
                ElseIf DaysWork = 0 Then
                    totalHours = totalHours.Add(TimeSpan.FromHours(24 * (DaysWork)))
                End If
            Else
                ' Overnight shift, for example 22:00 to 06:00: two hours before midnight plus six
                ' after it give 8 hours, and DaysWork then adds whole days as in the same-day
                ' branch.
                Dim substract As New TimeSpan(24, 0, 0)
                '24:00-StartTime+EndTime
                totalHours = substract.Subtract(StartTime) + EndTime
                If DaysWork > 0 Then
                    totalHours = totalHours.Add(TimeSpan.FromHours(24 * (DaysWork - 1)))
                ElseIf DaysWork = 0 Then
                    totalHours = totalHours.Add(TimeSpan.FromHours(24 * (DaysWork)))
                End If
            End If
            If AutoBreak Then
                ' The full BreakMinutes is subtracted whatever the shift length; a 480-minute span
                ' with a 30-minute break gives 450 minutes.
                totalHours = totalHours.Subtract(TimeSpan.FromMinutes(BreakMinutes))
            End If
            Return totalHours
        End Get

    End Property
    Private _workingTable As WorkingTable
    ''' <summary>
    ''' Must match the association name on the WorkingTable side, whose collection holds these
    ''' entries.
    ''' </summary>
    <Association("CalendarTables-WorkingTable")> _
    Public Property WorkingTable() As WorkingTable
        Get
            Return _workingTable
        End Get
        Set(ByVal Value As WorkingTable)
            SetPropertyValue("WorkingTable", _workingTable, Value)
        End Set

    End Property

#Region "hide it as customer's request"
    Private _autoBreak As Boolean
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property AutoBreak() As Boolean
        Get
            Return _autoBreak
        End Get
        Set(ByVal Value As Boolean)
            SetPropertyValue("AutoBreak", _autoBreak, Value)
        End Set
    End Property

    Private _breakMinutes As Double
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property BreakMinutes() As Double
        Get
            Return _breakMinutes
        End Get
        Set(ByVal Value As Double)
            SetPropertyValue("BreakMinutes", _breakMinutes, Value)
        End Set
    End Property


    Private _deductBreakAfterNoOfHours As TimeSpan
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DeductBreakAfterNoOfHours() As TimeSpan
        Get
            Return _deductBreakAfterNoOfHours
        End Get
        Set(ByVal Value As TimeSpan)
            SetPropertyValue("DeductBreakAfterNoOfHours", _deductBreakAfterNoOfHours, Value)
        End Set
    End Property
#End Region
    Private _daysWork As Integer
    <VisibleInListView(False), VisibleInLookupListView(False)> _
    Public Property DaysWork() As Integer
        Get
            Return _daysWork
        End Get
        Set(ByVal Value As Integer)
            SetPropertyValue("DaysWork", _daysWork, Value)
        End Set
    End Property

End Class
