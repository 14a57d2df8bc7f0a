' Persistent record holding a serial number and a start and end date, with no derived values or
' change handling; each field is stored as set.
Imports DevExpress.ExpressApp.ConditionalAppearance
Imports DevExpress.Xpo
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.Persistent.Validation
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Persistent.Base

<DefaultClassOptions()>
Public Class TimesEmployeeTableReload
    Inherits BaseObject

    Public Sub New(session As Session)
        MyBase.New(session)
    End Sub

    ''' <summary>
    ''' SerialNo is a Short and nothing here assigns it, so new rows keep 0 until it is set.
    ''' </summary>
    Private _serialNo As Short
    Public Property SerialNo() As Short
        Get
            Return _serialNo
        End Get
        Set(value As Short)
            SetPropertyValue("SerialNo", _serialNo, value)
        End Set
    End Property

    Private _startDate As DateTime
    Public Property StartDate() As DateTime
        Get
            Return _startDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("StartDate", _startDate, value)
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class checks that EndDate falls on or after StartDate.
    ''' </summary>
    Private _endDate As DateTime
    Public Property EndDate() As DateTime
        Get
            Return _endDate
        End Get
        Set(value As DateTime)
            SetPropertyValue("EndDate", _endDate, value)
        End Set
    End Property
End Class
