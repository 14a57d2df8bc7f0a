' Stores one time-clock reading: the card, the device, a type code, a date and a separate time of
' day, plus a Processed flag. Each new reading takes the next SerialNo after the highest stored
' one.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.Persistent.Base
Imports DevExpress.Persistent.BaseImpl
Imports DevExpress.ExpressApp.DC

<DefaultClassOptions(), ImageName("BO_Appearance")> _
Public Class ClockData
    Inherits BaseObject
    Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub

    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' MAX(SerialNo) runs over every stored ClockData row with an empty criterion, so numbering
        ' is shared across devices and cards; if the highest is 41, the new row gets 42.
        SerialNo = 1 + Session.Evaluate(GetType(Global.HR.ClockData), CriteriaOperator.Parse("MAX(SerialNo)"), CriteriaOperator.And())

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
    Private _actionDate As Date
    ''' <summary>
    ''' Holds only the date, while the time of day is kept in ActionTime as a TimeSpan, so both are
    ''' needed to place a reading in time.
    ''' </summary>
    Public Property ActionDate() As Date
        Get
            Return _actionDate
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("ActionDate", _actionDate, value)
        End Set
    End Property
    Private _actionType As Long
    Public Property ActionType() As Long
        Get
            Return _actionType
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("ActionType", _actionType, value)
        End Set
    End Property

    Private _employeeCardId As Long
    Public Property EmployeeCardId() As Long
        Get
            Return _employeeCardId
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("EmployeeCardId", _employeeCardId, value)
        End Set
    End Property

    Private _deviceId As Long
    Public Property DeviceId() As Long
        Get
            Return _deviceId
        End Get
        Set(ByVal value As Long)
            SetPropertyValue("DeviceId", _deviceId, value)
        End Set
    End Property

    Private _actionTime As TimeSpan
    Public Property ActionTime() As TimeSpan
        Get
            Return _actionTime
        End Get
        Set(ByVal value As TimeSpan)
            SetPropertyValue("ActionTime", _actionTime, value)
        End Set
    End Property


    Private _processed As Boolean
    ''' <summary>
    ''' Starts as False on a new reading, and this class never changes it by itself.
    ''' </summary>
    Public Property Processed() As Boolean
        Get
            Return _processed
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("Processed", _processed, value)
        End Set
    End Property



End Class
