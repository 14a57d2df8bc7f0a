' Defines a persistent XPO business object for a work period. It holds salary day-count rules,
' average-hour requirements, a default working table and optional device transaction codes, and it
' links to employees and working tables through named associations. Every property setter goes
' through SetPropertyValue, which records the change so the class-level appearance rules
' re-evaluate in any open view. New instances take the next serial number in AfterConstruction, so
' they must be created through a Session.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.ExpressApp.Editors

''' <summary>
''' NumberOfMonthDays is shown only when MonthDaysForSalary equals 2, which is FixedNumber given the
''' enum order MonthDays=0, WorkingDays=1, FixedNumber=2. The second rule hides the four device code
''' fields while ActionFromDevice is False.
''' </summary>
<Appearance("HideNumberOfMonthDays", AppearanceItemType:="ViewItem", TargetItems:="NumberOfMonthDays", Criteria:="MonthDaysForSalary <> 2", Context:="Any", Visibility:=ViewItemVisibility.Hide)> _
<Appearance("HideActionFromDeviceDetails", AppearanceItemType:="ViewItem", TargetItems:="TransactionIn,TransactionOut,BreakIn,BreakOut", Criteria:="ActionFromDevice = 0", Context:="Any", Visibility:=ViewItemVisibility.Hide)> _
<DefaultClassOptions()> _
<ImageName("BO_Appointment")> _
Public Class WorkPeriod
    Inherits BaseObject


	Private _name As String
	Private _serialNo As Long
	Private _actionFromDevice As Boolean
	Private _transactionIn As String
	Private _transactionOut As String
	Private _breakIn As String
	Private _breakOut As String

	Private _defaultWorkTable As WorkingTable
	Private _monthDaysForSalary As MonthDaysType
	Private _numberOfMonthDays As Integer
	Private _deductAbsentDaysFromSalary As Boolean
	Private _avgHoursRequired As Double
	Private _avgHoursDependance As AvgHourDependanceList

    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

	Public Enum AvgHourDependanceList
		DependOnTable
		DependOnPeriod
	End Enum

	''' <summary>
	''' The appearance criterion compares the stored integer, so reordering or inserting members
	''' would change which choice reveals NumberOfMonthDays.
	''' </summary>
	Public Enum MonthDaysType
		MonthDays
		WorkingDays
		FixedNumber
	End Enum

	''' <summary>
	''' XPO calls this only when a new object is first created, not when an existing one is loaded,
	''' so stored serial numbers are left untouched.
	''' </summary>
	Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
		' An empty And() applies no filter, so MAX covers every stored WorkPeriod. If the highest
		' stored SerialNo is 7, the new object gets 8.
		SerialNo = CLng(1 + Session.Evaluate(GetType(WorkPeriod), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And()))
    End Sub

    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property

	''' <summary>
	''' Saving fails validation while Name is empty. The _Name used below is the same field as _name
	''' because Visual Basic identifiers ignore case.
	''' </summary>
	<RuleRequiredField("WorkPeriodNameIsRequired", DefaultContexts.Save, "Work Period Name Is Required")>
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(value As String)
			SetPropertyValue(Of String)("Name", _Name, value)
        End Set
    End Property

	''' <summary>
	''' The association name must match the attribute on the matching member of HrEmployee, and the
	''' string passed to GetCollection must equal this property's name.
	''' </summary>
	<Association("HrEmployees-WorkPeriod")>
	Public ReadOnly Property HrEmployees() As XPCollection(Of HrEmployee)
		Get
			Return GetCollection(Of HrEmployee)("HrEmployees")
		End Get
	End Property

	''' <summary>
	''' The same pairing rule applies here: the association name must match the attribute on the
	''' WorkingTable side.
	''' </summary>
	<Association("WorkingTables-WorkPeriods")>
		 Public ReadOnly Property WorkingTables() As XPCollection(Of WorkingTable)
		Get
			Return GetCollection(Of WorkingTable)("WorkingTables")
		End Get
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property DefaultWorkTable() As WorkingTable
		Get
			Return _defaultWorkTable
		End Get
		Set(ByVal value As WorkingTable)
			SetPropertyValue("DefaultWorkTable", _defaultWorkTable, value)
		End Set
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property MonthDaysForSalary() As MonthDaysType
		Get
			Return _monthDaysForSalary
		End Get
		Set(ByVal value As MonthDaysType)
			SetPropertyValue("MonthDaysForSalary", _monthDaysForSalary, value)
		End Set
	End Property

	''' <summary>
	''' The value is kept even while hidden, so a number entered under FixedNumber stays stored
	''' after switching to another mode.
	''' </summary>
	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property NumberOfMonthDays() As Integer
		Get
			Return _numberOfMonthDays
		End Get
		Set(ByVal value As Integer)
			SetPropertyValue(Of Integer)("NumberOfMonthDays", _numberOfMonthDays, value)
		End Set
	End Property

	''' <summary>
	''' This only controls visibility: turning it off hides the four code fields but does not clear
	''' their stored values.
	''' </summary>
	Public Property ActionFromDevice() As Boolean
		Get
			Return _actionFromDevice
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("ActionFromDevice", _actionFromDevice, value)
		End Set
	End Property
	Public Property TransactionIn() As String
		Get
			Return _transactionIn
		End Get
		Set(ByVal value As String)
			SetPropertyValue("TransactionIn", _transactionIn, value)
		End Set
	End Property
	Public Property TransactionOut() As String
		Get
			Return _transactionOut
		End Get
		Set(ByVal value As String)
			SetPropertyValue("TransactionOut", _transactionOut, value)
		End Set
	End Property

	Public Property BreakIn() As String
		Get
			Return _breakIn
		End Get
		Set(ByVal value As String)
			SetPropertyValue("BreakIn", _breakIn, value)
		End Set
	End Property
	Public Property BreakOut() As String
		Get
			Return _breakOut
		End Get
		Set(ByVal value As String)
			SetPropertyValue("BreakOut", _breakOut, value)
		End Set
	End Property


	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property DeductAbsentDaysFromSalary() As Boolean
		Get
			Return _deductAbsentDaysFromSalary
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue("DeductAbsentDaysFromSalary", _deductAbsentDaysFromSalary, value)
		End Set
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property AvgHoursRequired() As Double
		Get
			Return _avgHoursRequired
		End Get
		Set(ByVal value As Double)
			SetPropertyValue("AvgHoursRequired", _avgHoursRequired, value)
		End Set
	End Property

	<VisibleInLookupListView(False), VisibleInListView(False)>
	Public Property AvgHoursDependance() As AvgHourDependanceList
		Get
			Return _avgHoursDependance
		End Get
		Set(ByVal value As AvgHourDependanceList)
			SetPropertyValue("AvgHoursDependance", _avgHoursDependance, value)
		End Set
	End Property
End Class
