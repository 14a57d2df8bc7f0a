' Holds a StartDate and EndDate pair and a text SerialNo that is hidden from detail, list and
' lookup views.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.Model
Imports DevExpress.ExpressApp.DC
Imports DevExpress.ExpressApp.Security

<DefaultClassOptions()>
Public Class ReloadEmployeeWorkTable
    Inherits BaseObject
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    ''' <summary>
    ''' Text, never generated in this class, and hidden from all three views, so users cannot enter
    ''' it there.
    ''' </summary>
    Private _SerialNo As String
    <VisibleInListView(False)>
    <VisibleInLookupListView(False)>
    <VisibleInDetailView(False)>
    Public Property SerialNo() As String
        Get
            Return _SerialNo
        End Get
        Set(ByVal Val As String)
            SetPropertyValue("SerialNo", _SerialNo, Val)
        End Set
    End Property
    ' Fields...
    Private _endDate As Date
    Private _startDate As Date
    ''' <summary>
    ''' No rule orders the two dates, so an EndDate before StartDate is stored as is.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("StartDate", _startDate, value)
        End Set
    End Property
    ''' <summary>
    ''' Unset, either date keeps the default Date value.
    ''' </summary>
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("EndDate", _endDate, value)
        End Set
    End Property


End Class
