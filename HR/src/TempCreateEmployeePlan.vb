' Persistent header for a temporary employee plan: a department, a start and end date, a serial
' number, a default working table and a collection of TempPlan rows. Its OnChanged override
' commits the session's open transaction after property changes, so edits are written out as they
' happen instead of waiting for an explicit save.
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Xpo


<DevExpress.Persistent.Base.DefaultClassOptionsAttribute()> _
<DevExpress.Persistent.Base.ImageName("BO_Appearance")> _
Public Class TempCreateEmployeePlan
    Inherits BaseObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here.
    End Sub

    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)

        MyBase.OnChanged(propertyName, oldValue, newValue)
        ' Skipped while loading from storage, during a save, and when no transaction is open, so a
        ' commit never starts inside a load or a save.
        If IsLoading OrElse IsSaving OrElse Not Session.InTransaction Then
            Return
        End If
        Try
            ' Commits the whole session transaction, so pending changes to any other object in the
            ' same session are written too.
            Session.CommitTransaction()
        Catch ex As Exception
            ' Rethrows the original exception with its stack trace unchanged.
            Throw
        End Try
    End Sub


    Private _department As Department
    Public Property Department() As Department
        Get
            Return _department
        End Get
        Set(ByVal value As Department)
            SetPropertyValue("Department", _department, value)
        End Set
    End Property

    Private _startDate As Date
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("StartDate", _startDate, value)

        End Set
    End Property

    Private _endDate As Date
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("EndDate", _endDate, value)

        End Set
    End Property


    Private _serialNo As Long
    ''' <summary>
    ''' No code here assigns SerialNo, so a new plan keeps 0 until it is set.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    <Association("TempPlans-TempCreateEmployeePlan")> _
    Public ReadOnly Property TempPlans() As XPCollection(Of TempPlan)
        Get
            Return GetCollection(Of TempPlan)("TempPlans")
        End Get
    End Property

    Private _defualtWorkingTable As WorkingTable
    Public Property DefualtWorkingTable() As WorkingTable
        Get
            Return _defualtWorkingTable
        End Get
        Set(value As WorkingTable)
            SetPropertyValue("DefualtWorkingTable", _defualtWorkingTable, value)
        End Set
    End Property


End Class
