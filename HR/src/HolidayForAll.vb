Imports System
Imports System.ComponentModel
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp

''' <summary>
''' The form behind the Add Holiday action: one row holding the holiday's period, an optional
''' sub-department and the notes. The AddHoliday procedure reads the period from this table, and
''' the action clears the row's fields once the holiday is added.
''' </summary>
<DefaultClassOptions(), ImageName("BO_Scheduler")> _
Public Class HolidayForAll
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
        ' This constructor is used when an object is loaded from a persistent storage.
        ' Do not place any code here or place it only when the IsLoading property is false.
        ' Or as an alternative, move your initialization code into the AfterConstruction method.
    End Sub

    Private _startDate As DateTime
    Private _endDate As DateTime
    Private _subDepartment As SubDepartment
    Private _notes As String

    Public Property StartDate() As DateTime
        Get
            Return _startDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property
    Public Property EndDate() As DateTime
        Get
            Return _endDate
        End Get
        Set(ByVal value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Empty for a holiday of all employees; otherwise only this sub-department's employees get it.
    ''' </summary>
    Public Property SubDepartment() As SubDepartment
        Get
            Return _subDepartment
        End Get
        Set(ByVal value As SubDepartment)
            SetPropertyValue("SubDepartment", _subDepartment, value)
        End Set
    End Property
    <Size(-1)> _
    Public Property Notes() As String
        Get
            Return _notes
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Notes", _notes, value)
        End Set
    End Property
End Class
