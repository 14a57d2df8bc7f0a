' Persisted accounting period bounded by FirstDay and LastDay, with an Active flag, an Interval
' number and creation and last-update stamps. Saving stretches the bounds to cover whole days and
' refreshes the update stamp. Turning Active on copies Interval into
' UpdaterConnectionString.RunPeriod and switches off a period already stored as active, saving it,
' so activation hands over from the previous active period.
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Data.Filtering
Imports System.ComponentModel
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Editors
Imports DevExpress.Xpo.Metadata
Imports DevExpress.Persistent.Validation
Imports DevExpress.ExpressApp.Security
Imports DevExpress.ExpressApp.Security.Strategy
Imports System
Imports System.ComponentModel.DataAnnotations
<DefaultClassOptions()> _
Public Class Period
	Inherits BaseObject
	Public Sub New(ByVal session As Session)
		MyBase.New(session)
	End Sub

	Private _interval As Long
	Private _active As Boolean
	Private _lUUser As SecuritySystemUser
	Private _lUDate As DateTime
	Private _cRUser As SecuritySystemUser
	Private _cRDate As DateTime
	Private _firstday As DateTime
	Private _lastday As DateTime

	Public Property Active() As Boolean
		Get
			Return _active
		End Get
		Set(ByVal value As Boolean)
			SetPropertyValue(Of Boolean)("Active", _active, value)
		End Set
	End Property
	Public Property Interval() As Long
		Get
			Return _interval
		End Get
		Set(ByVal value As Long)
			SetPropertyValue(Of Long)("Interval", _interval, value)
		End Set
	End Property
	Public Property FirstDay() As DateTime
		Get
			Return _firstday
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("FirstDay", _firstday, value)
		End Set
	End Property
	Public Property LastDay() As DateTime
		Get
			Return _lastday
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("LastDay", _lastday, value)
		End Set
	End Property

	Public Property CRDate() As DateTime
		Get
			Return _cRDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("CRDate", _cRDate, value)
		End Set
	End Property
	Public Property CRUser() As SecuritySystemUser
		Get
			Return _cRUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			SetPropertyValue(Of SecuritySystemUser)("CRUser", _cRUser, value)
		End Set
	End Property
	Public Property LUDate() As DateTime
		Get
			Return _lUDate
		End Get
		Set(ByVal value As DateTime)
			SetPropertyValue("LUDate", _lUDate, value)
		End Set
	End Property
	Public Property LUUser() As SecuritySystemUser
		Get
			Return _lUUser
		End Get
		Set(ByVal value As SecuritySystemUser)
			' The setter ignores the given value outside loading and stores the current user
			' instead.
			If Not IsLoading Then
				SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId))
			Else
			    SetPropertyValue(Of SecuritySystemUser)("LUUser", _lUUser, value)
			End If
		End Set
	End Property

	Protected Overrides Sub OnSaving()
		MyBase.OnSaving()
		' LastDay moves to the last second of its day and FirstDay to midnight, so a LastDay
		' entered at 10:30 becomes 23:59:59 and range checks on these bounds include the whole
		' final day; the calendar dates themselves are kept.
		LastDay = New DateTime(LastDay.Year, LastDay.Month, LastDay.Day, 23, 59, 59)
		FirstDay = New DateTime(FirstDay.Year, FirstDay.Month, FirstDay.Day, 0, 0, 0)
		' Written to the fields directly, so no change notification fires for the update stamp.
		_lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub
	Public Overrides Sub AfterConstruction()
		MyBase.AfterConstruction()
		_cRUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_cRDate = DateTime.Now
		_lUUser = Session.GetObjectByKey(Of DevExpress.ExpressApp.Security.Strategy.SecuritySystemUser)(SecuritySystem.CurrentUserId)
		_lUDate = DateTime.Now
	End Sub

	<Association("tblEmployees-Periods")> _
	Public ReadOnly Property tblEmployees() As XPCollection(Of tblEmployee)
		Get
			Return GetCollection(Of tblEmployee)("tblEmployees")
		End Get
	End Property

	Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
		MyBase.OnChanged(propertyName, oldValue, newValue)
		' Loading is excluded so that reading stored active periods from the database does not
		' start the hand-over.
		If propertyName = "Active" AndAlso Not IsLoading Then
			' Only a False-to-True change acts; switching a period off leaves every other period
			' alone.
			If oldValue = False And newValue = True Then
				UpdaterConnectionString.RunPeriod = Interval
				' The count only decides whether to look; FindObject then takes one matching
				' period, so with several stored as active only that one is switched off.
				If Session.Evaluate(GetType(Period), CriteriaOperator.Parse("COUNT()"), CriteriaOperator.Parse("Active = True")) >= 1 Then
					Dim currentperiod As Period = Session.FindObject(Of Period)(CriteriaOperator.Parse("Active = True"))
					' This nested change has newValue False, so that period's own OnChanged skips
					' the hand-over and the chain stops there.
					currentperiod.Active = False
					currentperiod.Save()
				End If
			End If
		End If

	End Sub
End Class
