' Works as a filter over TimesEmployeeTable records: StartDate, EndDate and HrEmployee decide
' which rows the TimesEmployeeTables collection holds. The first read of that property creates the
' collection, sets the range to today and clears the employee. After that, OnChanged calls
' RefreshAvailableTimesTableCollection when a filter property changes, and each later read of the
' property rebuilds the criteria again. Every property change commits the session, including the
' changes made by that first read.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports System.ComponentModel
Imports DevExpress.Persistent.Validation
<DefaultClassOptions(), ImageName("BO_Appearance")> _
Public Class EditEmployeeTimesWork
	Inherits BaseObject
	Private _endDate As Date
	Private _startDate As Date
	Private _serialNo As Int16
    Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub
	Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
		MyBase.OnChanged(propertyName, oldValue, newValue)
		Select Case propertyName
			' The refresh returns at once until TimesEmployeeTables has been read, because that
			' read is what creates the collection.
			Case "StartDate", "EndDate", "HrEmployee"
				RefreshAvailableTimesTableCollection()
		End Select
		' Every property change commits the whole session at once, not just this object. An
		' exception from the commit is passed on to the caller.
		Try
			Session.CommitTransaction()
		Catch ex As System.Exception
			Throw
		End Try
	End Sub
    <VisibleInDetailView(False), VisibleInListView(False), VisibleInLookupListView(False)>
    Public Property SerialNo() As Int16
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Int16)
            SetPropertyValue("SerialNo", _serialNo, value)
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
	Private _hrEmployee As HrEmployee
	Public Property HrEmployee() As HrEmployee
		Get
			Return _hrEmployee
		End Get
		Set(ByVal value As HrEmployee)
			SetPropertyValue("HrEmployee", _hrEmployee, value)
		End Set
	End Property
	Private _defualtStartTime As TimeSpan
	Public Property DefualtStartTime() As TimeSpan
		Get
			Return _defualtStartTime
		End Get
		Set(ByVal value As TimeSpan)
			SetPropertyValue("DefualtStartTime", _defualtStartTime, value)
		End Set
	End Property
	Private _TimesEmployeeTables As DevExpress.Xpo.XPCollection(Of TimesEmployeeTable)
    Public ReadOnly Property TimesEmployeeTables() As DevExpress.Xpo.XPCollection(Of TimesEmployeeTable)
        Get
            ' This is the first read. The collection is created before the three assignments
            ' below, so the OnChanged call that each assignment triggers already refreshes it and
            ' commits the session. The last assignment clears any employee chosen before this
            ' read.
            If _TimesEmployeeTables Is Nothing Then
                _TimesEmployeeTables = New DevExpress.Xpo.XPCollection(Of TimesEmployeeTable)(Session)
                ' StartDate becomes today at 23:59:59 and EndDate today at midnight. Only their
                ' day parts are used later, and the criteria set here select every DateOfIn within
                ' today.
                Dim dt1 As New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)
                StartDate = dt1
                dt1 = dt1.AddDays(-1)

                Dim dt2 As New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day)
                EndDate = dt2
                dt2 = dt2.AddDays(1)
                _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", dt1, dt2)
                HrEmployee = Nothing
            Else
                ' A Date equals Nothing only when it holds Date.MinValue, so this branch needs
                ' both dates set to something else.
                If StartDate <> Nothing And EndDate <> Nothing Then
                    ' Both end days are included. StartDate on the 3rd and EndDate on the 5th give
                    ' DateOfIn after the 2nd at 23:59:59 and before the 6th at midnight.
                    Dim dt1 As New Date(StartDate.Year, StartDate.Month, StartDate.Day, 23, 59, 59)
                    dt1 = dt1.AddDays(-1)

                    Dim dt2 As New Date(EndDate.Year, EndDate.Month, EndDate.Day, 0, 0, 0)
                    dt2 = dt2.AddDays(1)
                    If Not IsNothing(HrEmployee) Then
                        _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ? AND HrEmployee = ?", dt1, dt2, HrEmployee.Oid.ToString)
                    Else
                        _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", dt1, dt2)
                    End If
                Else
                    ' Without both dates, an employee alone selects that employee's rows over all
                    ' dates.
                    If Not IsNothing(HrEmployee) Then
                        _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("HrEmployee = ?", HrEmployee.Oid.ToString)
                    Else
                        Dim dt1 As New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day, 23, 59, 59)

                        Dim dt2 As New Date(Date.Now.Year, Date.Now.Month, Date.Now.Day)
                        _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", dt1, dt2)
                    End If
                End If

            End If

            Return _TimesEmployeeTables
        End Get
    End Property
    ''' <summary>
    ''' Sets the same criteria as the getter's later reads, except that with neither a full date
    ''' pair nor an employee it leaves the current criteria untouched.
    ''' </summary>
    Private Sub RefreshAvailableTimesTableCollection()
        If _TimesEmployeeTables Is Nothing Then
            Return
        Else
            If StartDate <> Nothing And EndDate <> Nothing Then
                Dim dt1 As New Date(StartDate.Year, StartDate.Month, StartDate.Day, 23, 59, 59)
                dt1 = dt1.AddDays(-1)

                Dim dt2 As New Date(EndDate.Year, EndDate.Month, EndDate.Day, 0, 0, 0)
                dt2 = dt2.AddDays(1)
                If Not IsNothing(HrEmployee) Then
                    _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ? AND HrEmployee = ?", dt1, dt2, HrEmployee.Oid.ToString)
                Else
                    _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("DateOfIn > ? AND DateOfIn < ?", dt1, dt2)
                End If

            Else
                If Not IsNothing(HrEmployee) Then
                    _TimesEmployeeTables.Criteria = CriteriaOperator.Parse("HrEmployee = ?", HrEmployee.Oid.ToString)
                End If

            End If
        End If
    End Sub
End Class
