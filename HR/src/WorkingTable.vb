' Stores one work schedule: entry and exit windows, default start, end and break times, break
' deduction, overtime and loss-time settings, and how salary is calculated. Every property setter
' goes through SetPropertyValue, which raises OnChanged, and OnChanged uses that to keep each
' automatic calculation flag and its matching vacation flag from both being on. A new table takes
' the next free value of the inherited SerialNo in AfterConstruction. The table links to many
' CalendarTable rows and, many-to-many, to WorkPeriod objects, and HaveCal queries those calendar
' rows by date.
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors


''' <summary>
''' Break length and the hour threshold are shown only when AutoBreak is on; AutoBreak = 0 in the
''' criteria matches False.
''' </summary>
<Appearance("HideBreakTime",AppearanceItemType:="ViewItem",TargetItems:="BreakMinutes,DeductBreakAfterNoOfHours", Criteria:="AutoBreak = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide,Priority:=1)>
<DefaultProperty("TableSymbol")>
<DefaultClassOptions()> <ImageName("BO_Appearance")> _
Public Class WorkingTable
    Inherits HrBasicDefinitionObject

    ' Fields...
	Private _deductBreakAfterNoOfHours As TimeSpan
	''' <summary>
	''' Each field backs the property of the same name and is written only through SetPropertyValue,
	''' so XPO records the change and OnChanged runs.
	''' </summary>
	Private _breakMinutes As Double
	Private _autoBreak As Boolean
	Private _defaultBreakIn As TimeSpan
	Private _defaultBreakOut As TimeSpan
	Private _workingTableType As WorkingTableTypeList
	Private _autoCalculateLossTime As Boolean
    Private _autoCalculateOvertime As Boolean
    Private _calculateSalaryType As CalculateSalaryTypeList
    Private _endOut As TimeSpan
    Private _startOut As TimeSpan
    Private _endEntry As TimeSpan
    Private _startEntry As TimeSpan
    Private _tableSymbol As String
    Private _maxWorkingHours As Double
    Private _gracePeriodBeforeOut As Double
    Private _gracePeriodAfterEntry As Double
    ''' <summary>
    ''' Unlike the grace periods and ratios around it, this is a whole number.
    ''' </summary>
    Private _startCalculateOvertime As Integer
	Private _lossTimeRatio As Double
	Private _overtimeRatio As Double
	Private _flexibleWorkTable As Boolean
	Private _defaultEndTime As TimeSpan
	Private _defaultStartTime As TimeSpan
	Private _gracePeriodBeforeEntry As Double
	''' <summary>
	''' These two flags are the partners that OnChanged turns off when AutoCalculateLossTime or
	''' AutoCalculateOvertime is switched on, and the reverse.
	''' </summary>
	Private _autoCreateVacationForLosstime As Boolean
	Private _autoCreateVacationForOvertime As Boolean
	Private _maximumOverTime As Double
	Private _shiftMonths As Long

    ''' <summary>
    ''' XPO also uses this constructor when it loads a saved table, so defaults for new objects
    ''' belong in AfterConstruction, not here.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' XPO calls this only for objects newly created in code, not for ones loaded from the
    ''' database, so a saved serial number is not renumbered.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
		' Gives a new table the number one past the highest SerialNo found when it is built. For
		' example, a highest value of 7 gives 8.
		SerialNo = CLng(1 + Session.Evaluate(GetType(WorkingTable), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    ''' <summary>
    ''' Each Auto flag and its vacation counterpart cannot both be on. Turning one on sets its
    ''' partner to False. That set re-enters this method, but the partner's branch acts only when
    ''' its value is True, so there is no loop.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        ' The base call comes first, so the change to propertyName is recorded and announced
        ' before any partner flag changes in reaction.
        MyBase.OnChanged(propertyName, oldValue, newValue)

        ' Only these four names are handled; a change to any other property passes through with no
        ' further effect.
        Select Case propertyName
            Case "AutoCalculateLossTime"
                ' The property already holds the new value here, because SetPropertyValue assigns
                ' the field before raising OnChanged. For example, with the vacation flag True,
                ' setting AutoCalculateLossTime to True sets the vacation flag to False. Setting
                ' AutoCalculateLossTime to False leaves its partner alone, so both may end up
                ' False.
                If AutoCalculateLossTime Then
                    Me.AutoCreateVacationForLosstime = False
                End If

            Case "AutoCreateVacationForLosstime"
                If AutoCreateVacationForLosstime Then
                    Me.AutoCalculateLossTime = False
                End If

            ' Same pairing for overtime: turning AutoCalculateOvertime on clears
            ' AutoCreateVacationForOvertime.
            Case "AutoCalculateOvertime"
                If AutoCalculateOvertime Then
                    Me.AutoCreateVacationForOvertime = False
                End If

            Case "AutoCreateVacationForOvertime"
                If AutoCreateVacationForOvertime Then
                    Me.AutoCalculateOvertime = False
                End If
        End Select
    End Sub

	''' <summary>
	''' These are the same CalendarTable rows that HaveCal finds through their WorkingTable
	''' reference.
	''' </summary>
	<Association("CalendarTables-WorkingTable")> _
	Public ReadOnly Property CalendarTables() As XPCollection(Of CalendarTable)
		Get
			Return GetCollection(Of CalendarTable)("CalendarTables")
		End Get
	End Property

	''' <summary>
	''' This is a many-to-many link with WorkPeriod.WorkingTables. Both sides must carry the same
	''' association name, or XPO cannot pair them.
	''' </summary>
	<Association("WorkingTables-WorkPeriods")> _
		 Public ReadOnly Property WorkPeriods() As XPCollection(Of WorkPeriod)
		Get
			Return GetCollection(Of WorkPeriod)("WorkPeriods")
		End Get
	End Property


    ''' <summary>
    ''' No rule in this class requires DefaultStartTime to come before DefaultEndTime.
    ''' </summary>
    Public Property DefaultStartTime() As TimeSpan
        Get
			Return _defaultStartTime
        End Get
        Set(ByVal value As TimeSpan)
			SetPropertyValue("DefaultStartTime", _defaultStartTime, value)
        End Set
	End Property

    Public Property DefaultEndTime() As TimeSpan
        Get
			Return _defaultEndTime
        End Get
        Set(ByVal value As TimeSpan)
			SetPropertyValue("DefaultEndTime", _defaultEndTime, value)
        End Set
	End Property
    ''' <summary>
    ''' This flag and WorkingTableType, with its Flexible and NotFlexible members, are stored
    ''' separately; nothing in this class keeps them in step.
    ''' </summary>
    Public Property FlexibleWorkTable() As Boolean
        Get
			Return _flexibleWorkTable
        End Get
        Set(ByVal value As Boolean)
			SetPropertyValue("FlexibleWorkTable", _flexibleWorkTable, value)
        End Set
	End Property
	Public Property OvertimeRatio() As Double
		Get
			Return _overtimeRatio 
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("OvertimeRatio", _overtimeRatio, value)
		End Set
	End Property
	Public Property LossTimeRatio() As Double
		Get
			Return _lossTimeRatio
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("LossTimeRatio", _lossTimeRatio, value)
		End Set
	End Property


	Public Property StartCalculateOvertime() As Integer
		Get
			Return _startCalculateOvertime
		End Get
		Set(ByVal value As Integer )
			SetPropertyValue("StartCalculateOvertime", _startCalculateOvertime, value)
		End Set
	End Property

	Public Property GracePeriodAfterEntry() As Double
		Get
			Return _gracePeriodAfterEntry
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("GracePeriodAfterEntry", _gracePeriodAfterEntry, value)
		End Set
	End Property

	Public Property GracePeriodBeforeOut() As Double
		Get
			Return _gracePeriodBeforeOut
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("GracePeriodBeforeOut", _gracePeriodBeforeOut, value)
		End Set
	End Property

	Public Property MaxWorkingHours() As Double
		Get
			Return _maxWorkingHours
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("MaxWorkingHours", _maxWorkingHours, value)
		End Set
	End Property


	 ''' <summary>
	 ''' DefaultProperty on the class makes this value the caption XAF shows when the table appears
	 ''' in lookups and references.
	 ''' </summary>
	 Public Property TableSymbol() As String
        Get
            Return _tableSymbol
        End Get
        Set(ByVal value As String)
            SetPropertyValue("TableSymbol", _tableSymbol, value)
        End Set
	End Property

    ''' <summary>
    ''' StartEntry through EndOut form two time windows, one for entry and one for exit; this class
    ''' does not check that each start is before its end.
    ''' </summary>
    Public Property StartEntry() As TimeSpan
        Get
            Return _startEntry
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("StartEntry", _startEntry, value)
        End Set
	End Property

    Public Property EndEntry() As TimeSpan
        Get
            Return _endEntry
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("EndEntry", _endEntry, value)
        End Set
	End Property


    Public Property StartOut() As TimeSpan
        Get
            Return _startOut
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("StartOut", _startOut, value)
        End Set
	End Property

    Public Property EndOut() As TimeSpan
        Get
            Return _endOut
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("EndOut", _endOut, value)
        End Set
    End Property

    ''' <summary>
    ''' Saved as the member's position in CalculateSalaryTypeList, so Daily is 0 and Monthly is 1.
    ''' </summary>
    Public Property CalculateSalaryType() As CalculateSalaryTypeList
        Get
			Return _calculateSalaryType
        End Get
        Set(ByVal value As CalculateSalaryTypeList)
			SetPropertyValue("CalculateSalaryType", _calculateSalaryType, value)
		End Set
	End Property

	''' <summary>
	''' Setting this raises OnChanged, which may clear AutoCreateVacationForOvertime.
	''' </summary>
	Public Property AutoCalculateOvertime() As Boolean
		Get
			Return _autoCalculateOvertime
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("AutoCalculateOvertime", _autoCalculateOvertime, value)
		End Set
	End Property

	''' <summary>
	''' Setting this raises OnChanged, which may clear AutoCreateVacationForLosstime.
	''' </summary>
	Public Property AutoCalculateLossTime() As Boolean
		Get
			Return _autoCalculateLossTime
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("AutoCalculateLossTime", _autoCalculateLossTime, value)
		End Set
	End Property

    Public Property WorkingTableType() As WorkingTableTypeList
        Get
			Return _workingTableType
        End Get
		Set(ByVal value As WorkingTableTypeList)
			SetPropertyValue("WorkingTableType", _workingTableType, value)
        End Set
	End Property


	''' <summary>
	''' The HideBreakTime rule does not target this or DefaultBreakIn, so both stay visible in
	''' detail views when AutoBreak is off.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property DefaultBreakOut() As TimeSpan
		Get
			Return _defaultBreakOut
		End Get
		Set(ByVal value As TimeSpan)
			SetPropertyValue("DefaultBreakOut", _defaultBreakOut, value)
		End Set
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property DefaultBreakIn() As TimeSpan
		Get
			Return _defaultBreakIn
		End Get
		Set(ByVal value As TimeSpan)
			SetPropertyValue("DefaultBreakIn", _defaultBreakIn, value)
		End Set
	End Property

	''' <summary>
	''' HideBreakTime reads this flag: when it is False, BreakMinutes and DeductBreakAfterNoOfHours
	''' are hidden in every view context.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property AutoBreak() As Boolean
		Get
			Return _autoBreak
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("AutoBreak", _autoBreak, value)
		End Set
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property BreakMinutes() As Double
		Get
			Return _breakMinutes
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("BreakMinutes", _breakMinutes, value)
		End Set
	End Property


	''' <summary>
	''' A TimeSpan, while the break length beside it is a plain Double.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property DeductBreakAfterNoOfHours() As TimeSpan
		Get
			Return _deductBreakAfterNoOfHours
		End Get
		Set(ByVal value As TimeSpan)
			SetPropertyValue("DeductBreakAfterNoOfHours", _deductBreakAfterNoOfHours, value)
		End Set
	End Property

	''' <summary>
	''' Runs a query every time it is read and returns a Boolean boxed as Object. It is True when
	''' this table has at least one CalendarTable row in the current year. Day2 is midnight at the
	''' start of 31 December, so a later time on that day is outside the range.
	''' </summary>
	<VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
	Public ReadOnly Property HaveCal() As Object
		Get
			' The year comes from the local clock at the moment of reading, so the same table can
			' give a different answer after the year turns. A read in year Y covers 1 January Y
			' 00:00 through 31 December Y 00:00.
			Dim Day1 As New DateTime(DateTime.Now.Year, 1, 1)
			Dim Day2 As New DateTime(DateTime.Now.Year, 12, 31)

			' Oid is this table's key. FindObject returns one matching row or Nothing, so only the
			' existence of a match matters, not how many there are.
			Dim objCalendarTable As CalendarTable = _
				Session.FindObject (Of CalendarTable)(CriteriaOperator.Parse( _
					"WorkingTable = ? AND DateOfDay >= ? AND  DateOfDay <= ? ", Oid, Day1, Day2))

			' The result is a boxed Boolean, so callers comparing it must treat it as Object or
			' convert it.
			If IsNothing(objCalendarTable) = True Then
				Return False
			Else
				Return True
			End If

		End Get
	End Property

	''' <summary>
	''' Hidden from every view, so it cannot be edited through any generated screen.
	''' </summary>
	<VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
	Public Property GracePeriodBeforeEntry() As Double
		Get
			Return _gracePeriodBeforeEntry
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("GracePeriodBeforeEntry", _gracePeriodBeforeEntry, value)
		End Set
	End Property

	''' <summary>
	''' OnChanged clears AutoCalculateLossTime whenever this is set to True.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property AutoCreateVacationForLosstime() As Boolean
		Get
			Return _autoCreateVacationForLosstime
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("AutoCreateVacationForLosstime", _autoCreateVacationForLosstime, value)
		End Set
	End Property

	''' <summary>
	''' OnChanged clears AutoCalculateOvertime whenever this is set to True.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property AutoCreateVacationForOvertime() As Boolean
		Get
			Return _autoCreateVacationForOvertime
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("AutoCreateVacationForOvertime", _autoCreateVacationForOvertime, value)
		End Set
	End Property

	''' <summary>
	''' Hidden from list, lookup and detail views alike, so it cannot be edited through any
	''' generated screen.
	''' </summary>
	<VisibleInListView(False), VisibleInLookupListView(False), VisibleInDetailView(False)> _
  Public Property MaximumOverTime() As Double
		Get
			Return _maximumOverTime
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("MaximumOverTime", _maximumOverTime, value)
		End Set
	End Property

	 ''' <summary>
	 ''' Stored as a Long, unlike the Integer StartCalculateOvertime.
	 ''' </summary>
	 Public Property ShiftMonths() As Long
		Get
			Return _shiftMonths
		End Get
		Set(ByVal value As Long)
			SetPropertyValue("ShiftMonths", _shiftMonths, value)
		End Set
	End Property

	''' <summary>
	''' Enums are stored by position. Reordering these members changes the meaning of values already
	''' saved.
	''' </summary>
	Public Enum CalculateSalaryTypeList
		''' <summary>
		''' Daily is stored as 0 and Monthly as 1.
		''' </summary>
		Daily
		Monthly
	End Enum

	''' <summary>
	''' NotFlexible is stored as 0 and Flexible as 1; these values are separate from the
	''' FlexibleWorkTable flag.
	''' </summary>
	Public Enum WorkingTableTypeList
		NotFlexible
		Flexible
	End Enum

End Class
