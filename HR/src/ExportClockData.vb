' Keeps the layout of a time-clock text file as one pattern string plus a start position and width
' for each field: year, month, day, hour, minute, second, action, card number and device number.
' Assigning TextFileSetting goes through SetPropertyValue into OnChanged, which scans the pattern
' and writes every position and width back through their own properties. The read-only code
' properties return fixed strings and are not read during the scan. Positions and widths can also
' be edited by hand, but the next pattern change replaces them all.
Imports DevExpress.Xpo
Imports DevExpress.Persistent.Base
Imports System.ComponentModel
Imports DevExpress.Persistent.BaseImpl
Imports System
Imports DevExpress.ExpressApp
Imports DevExpress.ExpressApp.Security.Strategy
Imports DevExpress.Persistent.Validation
Imports FundAccountingSys.Module

''' <summary>
''' Holds the field layout of time-clock text files. TextFileSetting is a pattern string from which
''' a zero-based start position and a width are derived for each field.
''' </summary>
<DefaultClassOptions()> _
Public Class ExportClockData
    Inherits BaseObject
    ''' <summary>
    ''' These fields back the device-number, day and action properties. They are written only
    ''' through SetPropertyValue, which routes each edit into OnChanged, where only TextFileSetting
    ''' triggers any work.
    ''' </summary>
    Private _deviceNoLength As Integer
    Private _dayPosition As Integer
    Private _dayLength As Integer
    Private _actionPosition As Integer
    Private _actionLength As Integer
    ''' <summary>
    ''' No defaults are set here, so a new record with no pattern yet reports position 0 and width 0
    ''' for every field. A pattern that lacks a letter gives -1 and 1 for that field instead.
    ''' </summary>
    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
#Region " Persistent Properities "
    Private _filePath As FileDataEx
    ''' <summary>
    ''' OnChanged ignores FilePath and FolderPath, so setting either one leaves the computed layout
    ''' as it is.
    ''' </summary>
    Public Property FilePath() As FileDataEx
        Get
            Return _filePath
        End Get
        Set(ByVal value As FileDataEx)
            SetPropertyValue(Of FileDataEx)("FilePath", _filePath, value)
        End Set
    End Property

    Private _folderPath As String
    Public Property FolderPath() As String
        Get
            Return _folderPath
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("FolderPath", _folderPath, value)
        End Set
    End Property

    ''' <summary>
    ''' The read-only properties show the placeholder codes a pattern uses. Their letters must match
    ''' the ones searched in OnChanged, which are case-sensitive: M is month and m is minute, h is
    ''' hour, s is second.
    ''' </summary>
    Public ReadOnly Property Action() As String
        Get
            Return "A"
        End Get
    End Property

    ''' <summary>
    ''' A width entered by hand here lasts only until TextFileSetting next changes, because
    ''' OnChanged recomputes every position and width from the pattern.
    ''' </summary>
    Public Property ActionLength() As Integer
        Get
            Return _actionLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ActionLength", _actionLength, value)
        End Set
    End Property

    Public Property ActionPosition() As Integer
        Get
            Return _actionPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("ActionPosition", _actionPosition, value)
        End Set
    End Property
    ''' <summary>
    ''' The scan looks for a single D, not this two-letter code, so a pattern written with DDD gives
    ''' DayLength 3.
    ''' </summary>
    Public ReadOnly Property Day() As String
        Get
            Return "DD"
        End Get
    End Property
    Public Property DayLength() As Integer
        Get
            Return _dayLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DayLength", _dayLength, value)
        End Set
    End Property

    Public Property DayPosition() As Integer
        Get
            Return _dayPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DayPosition", _dayPosition, value)
        End Set
    End Property
    Public ReadOnly Property DeviceNo() As String
        Get
            Return "TT"
        End Get
    End Property

    Public Property DeviceNoLength() As Integer
        Get
            Return _deviceNoLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DeviceNoLength", _deviceNoLength, value)
        End Set
    End Property

    Private _deviceNoPosition As Integer
    Public Property DeviceNoPosition() As Integer
        Get
            Return _deviceNoPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("DeviceNoPosition", _deviceNoPosition, value)
        End Set
    End Property
    Public ReadOnly Property EmployeeCardNo() As String
        Get
            Return "U"
        End Get
    End Property

    Public Property EmployeeCardNoLength() As Integer
        Get
            Return _employeeCardNoLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("EmployeeCardNoLength", _employeeCardNoLength, value)
        End Set
    End Property
    Private _employeeCardNoLength As Integer

    Private _employeeCardNoPosition As Integer
    Public Property EmployeeCardNoPosition() As Integer
        Get
            Return _employeeCardNoPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("EmployeeCardNoPosition", _employeeCardNoPosition, value)
        End Set
    End Property
    Public ReadOnly Property Hour() As String
        Get
            Return "hh"
        End Get
    End Property

    Private _hoursLength As Integer
    Public Property HoursLength() As Integer
        Get
            Return _hoursLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("HoursLength", _hoursLength, value)
        End Set
    End Property

    Private _hoursPosition As Integer
    Public Property HoursPosition() As Integer
        Get
            Return _hoursPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("HoursPosition", _hoursPosition, value)
        End Set
    End Property
    Public ReadOnly Property Minute() As String
        Get
            Return "mm"
        End Get
    End Property

    Private _minutesLength As Integer
    Public Property MinutesLength() As Integer
        Get
            Return _minutesLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MinutesLength", _minutesLength, value)
        End Set
    End Property


    Private _minutesPosition As Integer
    Public Property MinutesPosition() As Integer
        Get
            Return _minutesPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MinutesPosition", _minutesPosition, value)
        End Set
    End Property

    Public ReadOnly Property Month() As String
        Get
            Return "MM"
        End Get
    End Property

    Private _monthLength As Integer
    Public Property MonthLength() As Integer
        Get
            Return _monthLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MonthLength", _monthLength, value)
        End Set
    End Property

    Private _monthPosition As Integer
    Public Property MonthPosition() As Integer
        Get
            Return _monthPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("MonthPosition", _monthPosition, value)
        End Set
    End Property

    Public ReadOnly Property Second() As String
        Get
            Return "ss"
        End Get
    End Property

    Private _secondsLength As Integer
    Public Property SecondsLength() As Integer
        Get
            Return _secondsLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SecondsLength", _secondsLength, value)
        End Set
    End Property

    Private _secondsPosition As Integer
    Public Property SecondsPosition() As Integer
        Get
            Return _secondsPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("SecondsPosition", _secondsPosition, value)
        End Set
    End Property

    Private _serialNo As Long
    ''' <summary>
    ''' Nothing in this class assigns SerialNo, so it starts at 0 and keeps whatever value is set
    ''' from outside.
    ''' </summary>
    Public Property SerialNo() As Long
        Get
            Return _serialNo
        End Get
        Set(ByVal value As Long)
            SetPropertyValue(Of Long)("SerialNo", _serialNo, value)
        End Set
    End Property
    Private _startDate As Date
    ''' <summary>
    ''' StartDate and EndDate are stored as entered and play no part in the layout calculation.
    ''' </summary>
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
    Private _textFileSetting As String
    ''' <summary>
    ''' Each change to this pattern reruns the whole scan in OnChanged. A field whose letter is
    ''' missing from the new pattern becomes -1 and 1, so it does not keep its earlier value.
    ''' </summary>
    Public Property TextFileSetting() As String
        Get
            Return _textFileSetting
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("TextFileSetting", _textFileSetting, value)
        End Set
    End Property

    Public ReadOnly Property Year() As String
        Get
            Return "YY"
        End Get
    End Property

    Private _yearLength As Integer
    Public Property YearLength() As Integer
        Get
            Return _yearLength
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("YearLength", _yearLength, value)
        End Set
    End Property

    Private _yearPosition As Integer
    Public Property YearPosition() As Integer
        Get
            Return _yearPosition
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue("YearPosition", _yearPosition, value)
        End Set
    End Property

#End Region
#Region " Overriden "
    
    ''' <summary>
    ''' The layout is rebuilt every time TextFileSetting changes. Setting the derived properties
    ''' here raises OnChanged for their own names, which this Select ignores, so there is no
    ''' recursion.
    ''' </summary>
    Protected Overrides Sub OnChanged(ByVal propertyName As String, ByVal oldValue As Object, ByVal newValue As Object)
        MyBase.OnChanged(propertyName, oldValue, newValue)
        Select Case propertyName
            Case "TextFileSetting"
                ' A null pattern leaves the previous positions and lengths unchanged.
                If Me.TextFileSetting Is Nothing Then Exit Select
                ' The position is the first occurrence of the letter, and the length runs from the
                ' first to the last occurrence. For example, "YYYYMMDDhhmmss" gives Year 0/4,
                ' Month 4/2, Day 6/2, Hours 8/2, Minutes 10/2 and Seconds 12/2. A missing letter
                ' gives position -1 and length 1. If a letter appears in two separate runs, the
                ' length spans everything between them.
                YearPosition = Me.TextFileSetting.IndexOf("Y")
                YearLength = Me.TextFileSetting.LastIndexOf("Y") - Me.TextFileSetting.IndexOf("Y") + 1
                ' Separators count toward positions. For example, "YYYY-MM-DD hh:mm:ss" gives
                ' Month 5/2, Day 8/2, Hours 11/2, Minutes 14/2 and Seconds 17/2.
                MonthPosition = Me.TextFileSetting.IndexOf("M")
                MonthLength = Me.TextFileSetting.LastIndexOf("M") - Me.TextFileSetting.IndexOf("M") + 1
                DayPosition = Me.TextFileSetting.IndexOf("D")
                DayLength = Me.TextFileSetting.LastIndexOf("D") - Me.TextFileSetting.IndexOf("D") + 1
                ' An upper-case H is not matched. For example, "HHmm" gives HoursPosition -1 and
                ' HoursLength 1, while Minutes still resolves to 2/2.
                HoursPosition = Me.TextFileSetting.IndexOf("h")
                HoursLength = Me.TextFileSetting.LastIndexOf("h") - Me.TextFileSetting.IndexOf("h") + 1
                MinutesPosition = Me.TextFileSetting.IndexOf("m")
                MinutesLength = Me.TextFileSetting.LastIndexOf("m") - Me.TextFileSetting.IndexOf("m") + 1
                SecondsPosition = Me.TextFileSetting.IndexOf("s")
                SecondsLength = Me.TextFileSetting.LastIndexOf("s") - Me.TextFileSetting.IndexOf("s") + 1
                ' For example, "YYMMDDhhmmA" puts Action at position 10 with width 1, directly
                ' after the two minute characters at 8 and 9.
                ActionPosition = Me.TextFileSetting.IndexOf("A")
                ActionLength = Me.TextFileSetting.LastIndexOf("A") - Me.TextFileSetting.IndexOf("A") + 1
                ' The card number uses a single placeholder letter, so its width is the number of
                ' characters from the first U to the last U.
                EmployeeCardNoPosition = Me.TextFileSetting.IndexOf("U")
                EmployeeCardNoLength = Me.TextFileSetting.LastIndexOf("U") - Me.TextFileSetting.IndexOf("U") + 1
                ' The device number is found by the letter T, as in the placeholder code "TT".
                DeviceNoPosition = Me.TextFileSetting.IndexOf("T")
                ' A line that starts with the device and card numbers, such as "TTUUUUYYMMDD",
                ' gives Device 0/2, Card 2/4, Year 6/2, Month 8/2 and Day 10/2.
                DeviceNoLength = Me.TextFileSetting.LastIndexOf("T") - Me.TextFileSetting.IndexOf("T") + 1
        End Select
    End Sub
#End Region
End Class
