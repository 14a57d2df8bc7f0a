' Persistent row of a temporary plan for one working date, linked to a TempCreateEmployeePlan.
' When its WorkingTable changes, OnChanged calls WorkingTableChanged, which finds the
' CalendarTable entry for the same date and working table and copies its day name and status into
' this row. Changing only WorkingDate starts no lookup, so set the date before the working table.
Imports FundAccountingSys.Module
Imports System
Imports System.Linq
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.ExpressApp.Editors
Imports System.Data.SqlClient
Imports DevExpress.ExpressApp.Xpo
Imports System.Linq.Expressions
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC


<DevExpress.Persistent.Base.DefaultClassOptionsAttribute(), _
 DevExpress.Persistent.Base.ImageName("BO_Appearance")> _
Public Class TempPlan
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Only WorkingTable triggers the refresh; other property names go to the base handler
        ' alone.
        Select Case propertyName
        
            Case "WorkingTable" : WorkingTableChanged()
        End Select
    End Sub


    Private Sub WorkingTableChanged()
  
        ' Both conditions must hold. The date equality compares the full value, so a WorkingDate
        ' carrying a time of day matches only a DateOfDay with that same time.
        Dim calendarDay As CalendarTable = Me.Session.FindObject(Of CalendarTable)(CriteriaOperator.Parse("DateOfDay = ? and WorkingTable = ? ", WorkingDate, WorkingTable))
        ' When no calendar entry matches, DayName and DayStatus keep their earlier values.
        If calendarDay IsNot Nothing Then
            DayName = calendarDay.DayName
            DayStatus = calendarDay.Status
        End If

    End Sub
    Private _workingDate As Date
    Public Property WorkingDate() As Date
        Get
            Return _workingDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("WorkingDate", _workingDate, value)
        End Set
    End Property

    Private _workingTable As WorkingTable
    Public Property WorkingTable() As WorkingTable
        Get
            Return _workingTable
        End Get
        Set(ByVal value As WorkingTable)
            SetPropertyValue("WorkingTable", _workingTable, value)
        End Set
    End Property


    Private _tempCreateEmployeePlan As TempCreateEmployeePlan
    ''' <summary>
    ''' Reference side of "TempPlans-TempCreateEmployeePlan"; setting it adds the row to that plan's
    ''' TempPlans collection.
    ''' </summary>
    <Association("TempPlans-TempCreateEmployeePlan")> _
    Public Property TempCreateEmployeePlan() As TempCreateEmployeePlan
        Get
            Return _tempCreateEmployeePlan
        End Get
        Set(ByVal value As TempCreateEmployeePlan)
            SetPropertyValue("TempCreateEmployeePlan", _tempCreateEmployeePlan, value)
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
    Public Enum DayStatusList
        ''' <summary>
        ''' Holiday is 0, the value a new row has before any lookup fills DayStatus.
        ''' </summary>
        Holiday = 0
        WorkingDay = 1
        Vacation = 2
        Deducted = 3
    End Enum
    Private _dayStatus As DayStatusList
    Public Property DayStatus() As DayStatusList
        Get
            Return _dayStatus
        End Get
        Set(ByVal value As DayStatusList)
            SetPropertyValue("DayStatus", _dayStatus, value)
        End Set
    End Property

End Class
